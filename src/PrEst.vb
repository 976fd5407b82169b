' Prints, previews or e-mails one repair estimate as a C1 preview document. The form is opened
' with an estimate number. On load it opens the ESTIMATE table, moves it to that estimate and
' reads printing defaults from SYSVALUE, and every later builder reads the current ESTIMATE record
' through TESTTable. The preview, print and e-mail buttons each call PrHead, which sets the page
' layout and then, for the customer copy and/or the office copy, rebuilds the page header and
' footer, appends the body tables built by MakeBody and its Fill helpers, and generates Pdoc.
' After the document is shown, printed or exported, Pdoc is cleared so the next press starts from
' an empty document. Option Compare Text makes this file's = and <> string comparisons
' case-insensitive.
Option Compare Text
Imports C1.C1Preview
Imports VistaDB.DDA
Public Class PrEst
    ''' <summary>
    ''' Estimate number to print. Only the Friend constructor sets it, so a form built with the
    ''' parameterless constructor searches for estimate 0. It feeds the ESTIMATE lookup, the ESTPART
    ''' and ESTLAB queries, the number cell and the e-mail subject.
    ''' </summary>
    Dim nEstimate As Long
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Chains to the parameterless constructor first, so InitializeComponent runs before the
    ''' estimate number is stored.
    ''' </summary>
    Friend Sub New(nInv As Long)
        Me.New()
        'Add any initialization after the InitializeComponent() call.
        nEstimate = nInv
    End Sub
    ''' <summary>
    ''' Appends an empty table whose BreakBefore forces a new page, so whatever is added after it
    ''' starts on a fresh page. PrHead uses it to separate the office copy from the customer copy.
    ''' </summary>
    Private Sub InvPageBreak()
        Dim rTable As New RenderTable(Pdoc)
        rTable.BreakBefore = BreakEnum.Page
        Pdoc.Body.Children.Add(rTable)
    End Sub
    ''' <summary>
    ''' Sets margins and the default font, then builds up to two copies into the same Pdoc. cWhich
    ''' must be set before MakeBody, because MakeBody writes it into the FOR cell. pCount records
    ''' that the customer copy was already added, and only then is a page break inserted before the
    ''' office copy. With neither box checked, nothing is added to the body.
    ''' </summary>
    Private Sub PrHead()
        Dim pCount As Integer = 0
        'Allow non-reflowable documents.
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.Style.TextColor = Color.Blue
        'Make the content
        If ChkCustomer.Checked = True Then
            cWhich = "CUSTOMER"
            MakeHeader()
            MakeFooter()
            MakeBody()
            ' Generate lays out what Pdoc holds so far. Nothing clears the body between copies, so
            ' when the office copy follows, its Generate covers both copies.
            Pdoc.Generate()
            pCount = 1
        End If
        If ChkOffice.Checked = True Then
            cWhich = "OFFICE"
            If pCount > 0 Then
                InvPageBreak()
            End If
            ' MakeHeader and MakeFooter assign new objects to the page layout, replacing the
            ' previous header and footer rather than adding to them.
            MakeHeader()
            MakeFooter()
            MakeBody()
            Pdoc.Generate()
        End If
    End Sub
    ''' <summary>
    ''' Copy label, CUSTOMER or OFFICE, set by PrHead before each MakeBody call.
    ''' </summary>
    Dim cWhich As String
    ''' <summary>
    ''' Set in PrEst_Load from IsItIxsator. When True, MakeBody uses the shorter DATE and NUMBER
    ''' headings.
    ''' </summary>
    Dim lIxsator As Boolean
    ''' <summary>
    ''' Comes from SYSVALUE.ESTHORIZONTAL and defaults to True. It decides whether the parts/labour
    ''' grid draws lines between rows.
    ''' </summary>
    Dim lHorizontal As Boolean
    ''' <summary>
    ''' Comes from SYSVALUE.PRINTNAMEONESTIMATE and defaults to True. It decides whether MakeHeader
    ''' prints the client name.
    ''' </summary>
    Dim lPrintNameOnEstimate As Boolean
    ''' <summary>
    ''' Tax label from SYSVALUE.FEDGSTTEXT. After LoadSysInvDefaults it is never empty, because a
    ''' blank value falls back to GST. It is used in the info row, the signature text and the
    ''' totals.
    ''' </summary>
    Dim cGstText As String
    ''' <summary>
    ''' Legal text from SYSVALUE.LEGALEST, printed small in the page footer.
    ''' </summary>
    Dim cLegalEst As String
    ''' <summary>
    ''' Tax registration number from SYSVALUE.GSTNO, shown under the tax label heading in the info
    ''' row.
    ''' </summary>
    Dim cGstNo As String
    ''' <summary>
    ''' ESTIMATE table opened on load and moved to the current estimate. Every Get and GetStrData
    ''' read in the builders uses its current record, and FormClosing closes it.
    ''' </summary>
    Dim TESTTable As IVistaDBTable

    ''' <summary>
    ''' Resets every default first, so values missing from SYSVALUE keep these fallbacks. Each
    ''' SYSVALUE row overwrites the fields, so with several rows the last one wins and with none the
    ''' defaults stay. ChkOffice is cleared up front and checked only when a row has OFFCOPY true.
    ''' </summary>
    Private Sub LoadSysInvDefaults()
        Dim lFound As Boolean = True
        Dim dsTemp As New DataSet()
        lHorizontal = True
        ChkOffice.Checked = False
        cGstText = ""
        cLegalEst = ""
        cGstNo = ""
        lHorizontal = True
        lPrintNameOnEstimate = True
        Dim cSqlStr1 As String = "SELECT ESTHORIZONTAL, OFFCOPY, FEDGSTTEXT, PRINTNAMEONESTIMATE, GSTNO, LEGALEST FROM SYSVALUE"

        ' The loop ends after Fill succeeds, or on Cancel with an empty SYSVALUE table, so the
        ' table read below always exists. Each failure shows the error and offers another try.
        While lFound
            Try
                Dim adapter As New VistaDB.Provider.VistaDBDataAdapter() With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlStr1.ToString, TConn)}
                adapter.Fill(dsTemp, "SYSVALUE")
                lFound = False
                adapter.Dispose()

            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFound = False
                    If Not dsTemp.Tables.Contains("SYSVALUE") Then dsTemp.Tables.Add("SYSVALUE")
                End If

            End Try

        End While
        Dim i As Integer
        For i = 0 To dsTemp.Tables("SYSVALUE").Rows.Count - 1
            lHorizontal = CBool(dsTemp.Tables("SYSVALUE").Rows(i).Item("ESTHORIZONTAL"))
            cGstText = dsTemp.Tables("SYSVALUE").Rows(i).Item("FEDGSTTEXT").ToString.Trim
            lPrintNameOnEstimate = CBool(dsTemp.Tables("SYSVALUE").Rows(i).Item("PRINTNAMEONESTIMATE"))
            cLegalEst = dsTemp.Tables("SYSVALUE").Rows(i).Item("LEGALEST").ToString.Trim
            cGstNo = dsTemp.Tables("SYSVALUE").Rows(i).Item("GSTNO").ToString.Trim
            If dsTemp.Tables("SYSVALUE").Rows(i).Item("OFFCOPY") = True Then
                ChkOffice.Checked = True
            End If
        Next
        ' Example: a blank or all-space FEDGSTTEXT ends up as GST here, which FillSigNature then
        ' treats as a tax label that gets its own line.
        If cGstText.ToString.Trim.Length = 0 Then
            cGstText = "GST"
        End If
        dsTemp.Dispose()
    End Sub

    ''' <summary>
    ''' Releases the preview document and the ESTIMATE table when the form closes. PrEst_Load must
    ''' have run first, because TESTTable is only set there.
    ''' </summary>
    Private Sub PrEst_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nEstimate = Nothing
        cWhich = Nothing
        lHorizontal = Nothing
        lIxsator = Nothing
        Pdoc.Dispose()
        TESTTable.Close()
        TESTTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so that Enter moves focus to the next control. Suppressing the key
    ''' keeps the Enter from also reaching the focused control.
    ''' </summary>
    Private Sub PrEst_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. TESTTable is opened and then moved with Find before anything reads the
    ''' record, because the builders later use whatever record it is on. LoadSysInvDefaults then
    ''' sets ChkOffice from OFFCOPY, so the user sees the configured default and can still change it
    ''' before printing.
    ''' </summary>
    Private Sub PrEst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TESTTable = DBFOpen.OpenOneFile("ESTIMATE")
        Call LoadSysLogoFile()
        Me.ToolTip.SetToolTip(Me.ChkCustomer, "Print Customer Copy")
        Me.ToolTip.SetToolTip(Me.ChkOffice, "Print Office Copy of Estimate")
        Me.ToolTip.SetToolTip(Me.BtnPrint, "Print Estimate directly to Printer")
        Me.ToolTip.SetToolTip(Me.BtnPreview, "Preview Estimate")
        Me.ToolTip.SetToolTip(Me.BtnEMail, "E-Mail Estimate")
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Estimate Screen")
        ' The key is built by plain concatenation: estimate 1234 gives the search value
        ' ESTNUM:1234 on the ESTIMATE_ESTNUM index.
        TESTTable.Find("ESTNUM:" & nEstimate, "ESTIMATE_ESTNUM", False, False)
        LoadSysInvDefaults()
        lIxsator = False
        If IsItIxsator() = True Then
            lIxsator = True
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was shown with ShowDialog, and reports OK to
    ''' the caller.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds the document and shows it modally. Pdoc is cleared only after the preview closes, so
    ''' the next build does not append to this one.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor
        'Print heading and detail
        PrHead()
        Dim Prev = New PreviewNew(Pdoc, "Print Estimate", False)
        Prev.ShowDialog(Me)
        Prev.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' All four buttons stay disabled while the shared Pdoc is built and handed to the preview
    ''' form, whose third argument here is True. Disabling them keeps any of these buttons from
    ''' starting a second build on the same document meanwhile.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        'Print heading and detail
        PrHead()
        Dim Prev = New PreviewNew(Pdoc, "Print Estimate", True)
        Prev.Show(Me)
        Prev.Dispose()
        ' As in the preview path, clearing Pdoc keeps the next build from appending to this copy.
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs only after the user confirms. It builds the document, exports it as ESTIMATE.PDF in the
    ''' user data path and clears Pdoc. It then looks up the customer's three e-mail addresses and
    ''' opens the EMail form with the file name, subject and body. An estimate with a blank Cust_Id
    ''' skips the lookup and passes empty addresses.
    ''' </summary>
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click
        If MsgBox("E-Mail Estimate in PDF format?", MsgBoxStyle.YesNo, "E-Mail Estimate") = MsgBoxResult.Yes Then
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            BtnEMail.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            Dim lFrmStatus As FrmStatus = New FrmStatus()
            lFrmStatus.Show("Creating PDF File.... Please wait.....")
            'Print heading and detail
            PrHead()

            Cursor.Current = Cursors.WaitCursor
            ' The EMail form below receives the same bare name ESTIMATE.PDF, so both sides depend
            ' on this fixed file name.
            Pdoc.Export(ReturnUserDataPath().ToString + "ESTIMATE.PDF", True)
            Pdoc.Clear()
            Cursor.Current = Cursors.WaitCursor
            lFrmStatus.Dispose()
            Dim cCust_Id As String
            Dim cEmail As String = ""
            Dim cEmail2 As String = ""
            Dim cEmail3 As String = ""

            ' Cust_Id goes through FillInSpace with width 20, the same step FillCustInfo and
            ' FillVehicleInfo use, and through PrepareStr before it is joined into the WHERE
            ' clause.
            If DBFOpen.GetStrData(TESTTable, "Cust_Id").ToString.Trim.Length > 0 Then
                cCust_Id = DBFOpen.GetStrData(TESTTable, "Cust_Id").ToString
                cCust_Id = FillInSpace(cCust_Id.ToString, 20)
                Dim dsTemp As New DataSet()
                Dim cSqlStr As String
                Dim cField As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
                cSqlStr = "SELECT " & cField.ToString & " FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(cCust_Id.ToString)
                Try
                    Dim adapter As New VistaDB.Provider.VistaDBDataAdapter() With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlStr.ToString, TConn)}
                    adapter.Fill(dsTemp, "CUSTOMER")
                    adapter.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                    If dsTemp.Tables("CUSTOMER") Is Nothing Then dsTemp.Tables.Add("CUSTOMER")
                End Try
                Dim i As Integer
                ' If several rows match, the last row's addresses are used.
                For i = 0 To dsTemp.Tables("CUSTOMER").Rows.Count - 1
                    cEmail = dsTemp.Tables("CUSTOMER").Rows(i).Item("EMAIL").ToString.Trim
                    cEmail2 = dsTemp.Tables("CUSTOMER").Rows(i).Item("EMAIL2").ToString.Trim
                    cEmail3 = dsTemp.Tables("CUSTOMER").Rows(i).Item("EMAIL3").ToString.Trim
                Next
                dsTemp.Dispose()
            End If

            ' Str puts a leading space before a non-negative number and Trim removes it, so
            ' estimate 1234 gives Estimate #: 1234 Attached in PDF format.
            Dim cSubject As String = "Estimate #: " & Str(nEstimate).ToString.Trim & " Attached in PDF format"
            Dim cBody As String = "Attached is copy of Estimate you requested"
            ' Example: with unit 42 the body reads Attached is copy of Estimate you requested for
            ' Unit Number: 42.  Waiting for your approval with PO.
            If DBFOpen.GetStrData(TESTTable, "UnitNo").ToString.Trim.Length > 0 Then
                cBody = cBody & " for Unit Number: " & DBFOpen.GetStrData(TESTTable, "UnitNo").ToString.Trim
            End If
            cBody = cBody & ".  Waiting for your approval with PO."

            Dim Prev = New EMail(cEmail.ToString, cEmail2.ToString, cEmail3.ToString, cSubject, "ESTIMATE.PDF", cBody.ToString)
            Prev.ShowDialog(Me)
            Prev.Dispose()
            Me.Refresh()
            Cursor.Current = Cursors.Default
            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnEMail.Enabled = True
            BtnPrint.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the body in five blocks and appends them to Pdoc.Body in this order: the
    ''' date/number/tax-number/copy row, the customer and vehicle boxes side by side, the
    ''' parts/labour caption, the detail grid, and the signature/totals pair. Nested tables go into
    ''' cells as RenderObjects, so each Fill helper only fills a fresh table and returns it.
    ''' </summary>
    Private Sub MakeBody()
        Dim rTable As New RenderTable(Pdoc)
        'Table for Inv info and total.
        rTable.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.None, 1)
        Dim rInvTable As RenderTable = rTable
        ' Rows 0 to 3 form a header group that repeats on every page this table spans.
        rInvTable.RowGroups(0, 4).Header = TableHeaderEnum.Page
        rInvTable.Style.GridLines.All = LineDef.Default
        rInvTable.Style.GridLines.Horz = LineDef.Default
        rInvTable.Style.GridLines.Vert = LineDef.Default
        rInvTable.Style.FontBold = True
        rInvTable.CellStyle.Padding.Top = "1mm"
        rInvTable.Style.FontSize = 10
        rInvTable.Rows(0).Style.TextColor = Color.Blue
        ' lIxsator only shortens the headings; the cell contents are the same either way.
        If lIxsator = True Then
            rInvTable.Cells(0, 0).Text = "DATE"
            rInvTable.Cells(0, 1).Text = "NUMBER"
        Else
            rInvTable.Cells(0, 0).Text = "ESTIMATE DATE"
            rInvTable.Cells(0, 1).Text = "ESTIMATE NUMBER"
        End If
        ' Both branches write the same text, so the heading is the tax label plus No., for example
        ' GST No., whether or not EstDate is set.
        If TESTTable.Get("EstDate").IsNull = False Then
            rInvTable.Cells(0, 2).Text = cGstText.ToString.Trim & " No."
        Else
            rInvTable.Cells(0, 2).Text = cGstText.ToString.Trim & " No."
        End If
        rInvTable.Cells(0, 3).Text = "FOR"
        rInvTable.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rInvTable.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rInvTable.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rInvTable.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rInvTable.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rInvTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Center
        rInvTable.Cols(3).SizingMode = TableSizingModeEnum.Auto
        rInvTable.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Center
        rInvTable.Rows(0).Style.FontBold = True

        ' A null EstDate leaves the date cell empty; otherwise the date prints in MMM dd, yyyy
        ' form.
        If TESTTable.Get("EstDate").IsNull = False Then
            rInvTable.Cells(1, 0).Text = Format(TESTTable.Get("EstDate").Value, "MMM dd, yyyy")
        End If
        rInvTable.Cells(1, 1).Text = Str(nEstimate).ToString.Trim
        rInvTable.Cells(1, 1).Style.TextColor = Color.Red
        rInvTable.Cells(1, 1).Style.FontSize = 14
        rInvTable.Cells(1, 2).Text = cGstNo.ToString.Trim
        rInvTable.Cells(1, 3).Text = cWhich.ToString.Trim
        rInvTable.Rows(1).Style.FontBold = True
        ' Row 0 holds the two gray captions and row 1 holds the info tables. Rows 1 and 2 are
        ' marked as a page header group.
        Dim tTable As New RenderTable(Pdoc)
        tTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        tTable.Rows(0).CellStyle.Padding.All = "1mm"

        tTable.RowGroups(1, 2).Header = TableHeaderEnum.Page
        tTable.Rows(0).Style.Borders.Top = LineDef.Default
        tTable.Rows(0).Style.Borders.Bottom = LineDef.Default
        tTable.Rows(0).Style.Borders.Right = LineDef.Default
        tTable.Rows(0).Style.Borders.Left = LineDef.Default
        tTable.Cells(0, 1).Style.Borders.Left = LineDef.Default
        tTable.Rows(0).Style.BackColor = Color.LightGray
        tTable.Cells(0, 0).Text = "CUSTOMER INFORMATION"
        tTable.Cells(0, 1).Text = "VEHICLE INFORMATION"
        tTable.Rows(0).Style.FontBold = True

        'Customer Information Table
        Dim rInvInfo As New RenderTable(Pdoc)
        rInvInfo = FillCustInfo(rInvInfo)

        'Vehicle Information Table
        Dim rVehicleInfo As New RenderTable(Pdoc)
        rVehicleInfo = FillVehicleInfo(rVehicleInfo)

        ' The customer box goes in the left column and the vehicle box in the right, each as a
        ' nested table.
        tTable.Cells(1, 0).RenderObject = rInvInfo
        tTable.Cells(1, 1).RenderObject = rVehicleInfo

        'Parts Details 
        Dim rPartDetailTable As New RenderTable(Pdoc)
        rPartDetailTable.Style.Spacing.Top = "2mm"
        ' The caption row and the 1mm spacer row below it repeat as a page header.
        rPartDetailTable.RowGroups(0, 1).PageHeader = True
        rPartDetailTable.RowGroups(0, 1).Header = TableHeaderEnum.Page
        rPartDetailTable.Style.GridLines.All = LineDef.Default
        rPartDetailTable.Rows(0).Style.GridLines.Left = LineDef.Empty
        rPartDetailTable.Rows(0).Style.GridLines.Right = LineDef.Empty
        rPartDetailTable.Rows(1).Style.GridLines.Left = LineDef.Empty
        rPartDetailTable.Rows(1).Style.GridLines.Right = LineDef.Empty
        rPartDetailTable.Rows(1).Style.GridLines.Vert = LineDef.Empty
        rPartDetailTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rPartDetailTable.Rows(0).CellStyle.Padding.All = "1mm"
        rPartDetailTable.Rows(0).Style.Borders.Top = LineDef.Default
        rPartDetailTable.Rows(0).Style.Borders.Bottom = LineDef.Default
        rPartDetailTable.Rows(0).Style.GridLines.Left = LineDef.Default
        rPartDetailTable.Rows(0).Style.GridLines.Right = LineDef.Default
        rPartDetailTable.Cells(0, 0).Text = "PARTS DETAIL"
        ' RetIsItUS picks the spelling: LABOR when it returns True, LABOUR otherwise. The same
        ' choice is made for the Total row in FillTotals.
        rPartDetailTable.Cells(0, 1).Text = IIf(RetIsItUS() = True, "LABOR", "LABOUR") & " DETAIL"
        rPartDetailTable.Rows(0).Style.TextColor = Color.Red
        rPartDetailTable.Rows(1).Height = "1mm"
        rPartDetailTable.Rows(0).Style.FontBold = True

        Dim rPartsDetail As New RenderTable(Pdoc)
        'Estimate detail 
        rPartsDetail = FillPartsDetail(rPartsDetail)
        ' Both settings keep the outer and vertical lines; lHorizontal False only removes the
        ' lines between rows.
        If lHorizontal = True Then
            rPartsDetail.Style.GridLines.All = LineDef.Default
            rPartsDetail.Style.GridLines.Horz = LineDef.Default
            rPartsDetail.Style.GridLines.Vert = LineDef.Default
        Else
            rPartsDetail.Style.GridLines.All = LineDef.Default
            rPartsDetail.Style.GridLines.Horz = LineDef.Empty
            rPartsDetail.Style.GridLines.Vert = LineDef.Default
        End If
        'Total and Signature Lines
        Dim rTotSig As New RenderTable(Pdoc)
        rTotSig.Style.Spacing.Top = "3mm"


        Dim tSig As New RenderTable(Pdoc)
        tSig = FillSigNature(tSig)

        Dim rTot As New RenderTable(Pdoc)
        rTot.Style.GridLines.All = LineDef.Default
        rTot = FillTotals(rTot)

        rTotSig.Cells(0, 0).RenderObject = tSig
        rTotSig.Cells(0, 1).RenderObject = rTot
        rTotSig.Cols(1).SizingMode = TableSizingModeEnum.Auto
        ' These settings are applied after FillTotals returns, to the same object already placed
        ' in rTotSig.
        rTot.Width = Unit.Auto
        rTot.ColumnSizingMode = TableSizingModeEnum.Auto
        'Finally Assign everything to Page Body
        Pdoc.Body.Children.Add(rTable)
        Pdoc.Body.Children.Add(tTable)
        Pdoc.Body.Children.Add(rPartDetailTable)
        Pdoc.Body.Children.Add(rPartsDetail)
        Pdoc.Body.Children.Add(rTotSig)
    End Sub

    ''' <summary>
    ''' Writes all signature-area text into one bold paragraph and places it in cell (0,0) of the
    ''' given table, vertically centered, with a line spacing of 150.
    ''' </summary>
    Private Function FillSigNature(ByVal rSig As RenderTable) As RenderTable
        'Signature lines and Other details
        Dim rtColumn As RenderParagraph = New RenderParagraph(Pdoc)
        Dim Style As C1.C1Preview.Style = rtColumn.Style.Children.Add()
        Style.FontBold = True
        rtColumn.Content.AddText("Customer Signature: _________________________________________" & vbCrLf, Style)
        ' Only the GST or HST labels get the tax line. Option Compare Text and ToUpper both make
        ' this check case-insensitive, so hst matches too. Both EstDate branches add the same
        ' text.
        If cGstText.ToString.Trim.ToUpper = "GST" Or cGstText.ToString.Trim.ToUpper = "HST" Then
            If TESTTable.Get("EstDate").IsNull = False Then
                rtColumn.Content.AddText("All items subject to " & cGstText.ToString.Trim & vbCrLf, Style)
            Else
                rtColumn.Content.AddText("All items subject to " & cGstText.ToString.Trim & vbCrLf, Style)
            End If
        End If
        rtColumn.Content.AddText("Estimate by: ________________________________" & vbCrLf & vbCrLf, Style)
        ' The road officer line needs both the RoadOfficer flag and a non-blank name. The badge
        ' number prints even when it is blank.
        If DBFOpen.GetBooleanData(TESTTable, "RoadOfficer") = True And DBFOpen.GetStrData(TESTTable, "OfficerName").ToString.Trim.Length > 0 Then
            rtColumn.Content.AddText("Road Officer: " & DBFOpen.GetStrData(TESTTable, "OfficerName").ToString.Trim & "  Badge #: " & DBFOpen.GetStrData(TESTTable, "BadgeNo").ToString.Trim & vbCrLf & vbCrLf, Style)
        End If
        ' Remarks print last, trimmed, and only when they are not blank.
        If DBFOpen.GetStrData(TESTTable, "Remarks").ToString.Trim.Length > 0 Then
            rtColumn.Content.AddText(DBFOpen.GetStrData(TESTTable, "Remarks").ToString.Trim & vbCrLf, Style)
        End If

        rSig.Cells(0, 0).RenderObject = rtColumn
        rSig.Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center
        rSig.Cells(0, 0).Style.LineSpacing = 150

        Return rSig
    End Function

    ''' <summary>
    ''' Builds one grid with parts on the left (columns 0 to 3) and labour on the right (columns 4
    ''' to 6). Each list fills its own rows from row 1 with its own counter, i for parts and j for
    ''' labour, so a parts line and the labour line beside it are unrelated. Row 0 is a gray heading
    ''' that repeats on every page.
    ''' </summary>
    Private Function FillPartsDetail(ByVal rDetail As RenderTable) As RenderTable
        'Parts detail and Labour Details

        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9
        rDetail.RowGroups(0, 1).Header = TableHeaderEnum.Page
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).Text = "QTY"
        rDetail.Cells(0, 1).Text = "DESCRIPTION"
        rDetail.Cells(0, 2).Text = "EACH"
        rDetail.Cells(0, 3).Text = "AMOUNT"
        rDetail.Cells(0, 4).Text = "HOURS"
        rDetail.Cells(0, 5).Text = "DESCRIPTION"
        rDetail.Cells(0, 6).Text = "AMOUNT"

        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(3).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(4).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(6).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Rows(0).Style.FontBold = True
        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default
        Dim i As Integer = 1
        Dim j As Integer = 1
        Dim l As Integer
        Dim lFound As Boolean = True
        'Load Parts file 
        Dim dsTemp As New DataSet()
        ' nEstimate is a Long, so it is joined into the SQL as a plain number, for example WHERE
        ' ESTNUM = 1234.
        Dim cSqlStr As String = "SELECT ESTNUM, QTY, DESCRIPT, EACH, PRICE FROM ESTPART WHERE ESTNUM = " & nEstimate
        ' The loop ends when Fill succeeds or when the user picks Cancel. Cancel leaves an empty
        ' ESTPART table, so the row loop runs zero times and no parts print.
        While lFound
            Try
                Dim adapter As New VistaDB.Provider.VistaDBDataAdapter() With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlStr.ToString, TConn)}
                adapter.Fill(dsTemp, "ESTPART")
                lFound = False
                adapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimate Detail - Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFound = False
                    If Not dsTemp.Tables.Contains("ESTPART") Then dsTemp.Tables.Add("ESTPART")
                End If
            End Try
        End While
        For l = 0 To dsTemp.Tables("ESTPART").Rows.Count - 1
            ' Money columns format so that 1234.5 becomes $1,234.50.
            rDetail.Cells(i, 0).Text = Format(dsTemp.Tables("ESTPART").Rows(l).Item("QTY"), "###,###,###")
            rDetail.Cells(i, 1).Text = dsTemp.Tables("ESTPART").Rows(l).Item("DESCRIPT").ToString.Trim
            rDetail.Cells(i, 2).Text = Format(dsTemp.Tables("ESTPART").Rows(l).Item("EACH"), "$###,###,##0.00")
            rDetail.Cells(i, 3).Text = Format(dsTemp.Tables("ESTPART").Rows(l).Item("PRICE"), "$###,###,##0.00")
            i = i + 1
        Next
        dsTemp.Dispose()

        'Load Labour file 
        lFound = True
        ' A fresh DataSet replaces the disposed one before the labour query.
        dsTemp = New DataSet()
        ' Uses the same retry loop as the parts query. The loop ends after Fill succeeds or on
        ' Cancel.
        cSqlStr = "SELECT ESTNUM, HOURS, DESCRIPT, PRICE FROM ESTLAB WHERE ESTNUM = " & nEstimate
        While lFound
            Try
                Dim adapter As New VistaDB.Provider.VistaDBDataAdapter() With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlStr.ToString, TConn)}
                adapter.Fill(dsTemp, "ESTLAB")
                lFound = False
                adapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Estimate Detail - Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFound = False
                    If Not dsTemp.Tables.Contains("ESTLAB") Then dsTemp.Tables.Add("ESTLAB")
                End If
            End Try
        End While
        For l = 0 To dsTemp.Tables("ESTLAB").Rows.Count - 1
            ' Hours keep up to two decimals without padding, so 2.5 prints as 2.5.
            rDetail.Cells(j, 4).Text = Format(dsTemp.Tables("ESTLAB").Rows(l).Item("HOURS"), "###,###.##")
            rDetail.Cells(j, 5).Text = dsTemp.Tables("ESTLAB").Rows(l).Item("DESCRIPT").ToString.Trim
            rDetail.Cells(j, 6).Text = Format(dsTemp.Tables("ESTLAB").Rows(l).Item("PRICE"), "$###,###,##0.00")
            j = j + 1
        Next
        dsTemp.Dispose()
        ' nMax is the first row below the longer list. If it is below 14, the loop writes a blank
        ' into column 1 of each row from nMax through 14, so a short estimate still extends the
        ' grid to row 14. Example: 3 parts and 5 labour lines give i = 4, j = 6 and nMax = 6, and
        ' rows 6 to 14 get blanks.
        Dim nMax As Integer
        If i > j Then
            nMax = i
        Else
            nMax = j
        End If
        If nMax < 14 Then
            For nMax = nMax To 14
                rDetail.Cells(nMax, 1).Text = " "
            Next
        End If
        Return rDetail

    End Function

    ''' <summary>
    ''' Fills a three-row box: a blank spacer row, up to six address lines, and a bottom-aligned
    ''' phone and Attn block. With no Cust_Id the address comes from the estimate record itself;
    ''' otherwise it is read from CUSTOMER. Lines are packed upward, so blank optional lines leave
    ''' no gap and unused slots print as empty trailing lines.
    ''' </summary>
    Private Function FillCustInfo(ByVal rCust As RenderTable) As RenderTable
        ' Only indices 1 to 6 are read, and the branches below fill at most five of them.
        Dim cComp(6) As String
        Dim cPhone As String = ""
        Dim cAttn As String = ""
        Dim cCityProv As String = ""
        Dim cCust_Id As String
        Dim i As Integer
        For i = 1 To 6
            cComp(i) = ""
        Next
        If DBFOpen.GetStrData(TESTTable, "Cust_Id").ToString.Trim.Length = 0 Then
            i = 1
            cComp(i) = DBFOpen.GetStrData(TESTTable, "Company").ToString.Trim
            i = i + 1
            cComp(i) = DBFOpen.GetStrData(TESTTable, "Addr1").ToString.Trim
            i = i + 1
            If DBFOpen.GetStrData(TESTTable, "Addr2").ToString.Trim.Length > 0 Then
                cComp(i) = DBFOpen.GetStrData(TESTTable, "Addr2").ToString.Trim
                i = i + 1
            End If
            cCityProv = CityProv(DBFOpen.GetStrData(TESTTable, "City").ToString, DBFOpen.GetStrData(TESTTable, "Province").ToString, DBFOpen.GetStrData(TESTTable, "PostalCode").ToString)
            ' A combined city line of one character or less is dropped, and its slot stays empty.
            If cCityProv.ToString.Trim.Length > 1 Then
                cComp(i) = cCityProv.ToString
            End If
            ' cAttn stays empty on this path, so the box prints an empty Attn: line.
            cPhone = ReturnPhoneFormat(DBFOpen.GetStrData(TESTTable, "Phone").ToString)
        Else
            cCust_Id = DBFOpen.GetStrData(TESTTable, "Cust_Id").ToString.Trim
            cCust_Id = FillInSpace(cCust_Id.ToString, 20)
            Dim dsTemp As New DataSet()
            Dim cSqlStr As String
            Dim cField As String = "CUST_ID, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, CONTACT"
            cSqlStr = "SELECT " & cField.ToString & " FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(cCust_Id.ToString)
            Try
                Dim adapter As New VistaDB.Provider.VistaDBDataAdapter() With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlStr.ToString, TConn)}
                adapter.Fill(dsTemp, "CUSTOMER")
                adapter.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                If dsTemp.Tables("CUSTOMER") Is Nothing Then dsTemp.Tables.Add("CUSTOMER")
            End Try
            ' If several rows match, the last row's values win; j restarts at 1 for each row.
            For i = 0 To dsTemp.Tables("CUSTOMER").Rows.Count - 1
                Dim j As Integer = 1
                cComp(j) = dsTemp.Tables("CUSTOMER").Rows(i).Item("COMPANY").ToString.Trim
                j = j + 1
                If dsTemp.Tables("CUSTOMER").Rows(i).Item("COMP2").ToString.Trim.Length > 0 Then
                    cComp(j) = dsTemp.Tables("CUSTOMER").Rows(i).Item("COMP2").ToString.Trim
                    j = j + 1
                End If
                cComp(j) = dsTemp.Tables("CUSTOMER").Rows(i).Item("ADDR1").ToString.Trim
                j = j + 1
                If dsTemp.Tables("CUSTOMER").Rows(i).Item("ADDR2").ToString.Trim.Length > 0 Then
                    cComp(j) = dsTemp.Tables("CUSTOMER").Rows(i).Item("ADDR2").ToString.Trim
                    j = j + 1
                End If
                cCityProv = CityProv(dsTemp.Tables("CUSTOMER").Rows(i).Item("CITY").ToString, dsTemp.Tables("CUSTOMER").Rows(i).Item("PROVINCE").ToString, dsTemp.Tables("CUSTOMER").Rows(i).Item("POSTALCODE").ToString)
                If cCityProv.ToString.Trim.Length > 1 Then
                    cComp(j) = cCityProv.ToString
                End If
                cPhone = ReturnPhoneFormat(dsTemp.Tables("CUSTOMER").Rows(i).Item("PHONE").ToString)
                cAttn = dsTemp.Tables("CUSTOMER").Rows(i).Item("CONTACT").ToString.Trim
            Next
            dsTemp.Dispose()
        End If
        rCust.Cells(0, 0).Text = " "
        rCust.Cells(1, 0).Text = cComp(1).ToString + vbCrLf + cComp(2).ToString + vbCrLf + cComp(3).ToString + vbCrLf + cComp(4).ToString + vbCrLf + cComp(5).ToString + vbCrLf + cComp(6).ToString
        ' cCityProv is reused here to hold the contact text. The Attn line is always added; the
        ' Telephone line only when a phone is present.
        cCityProv = ""
        If cPhone.ToString.ToString.Trim.Length > 0 Then
            cCityProv = "Telephone: " & cPhone.ToString.Trim & vbCrLf
        End If
        cCityProv = cCityProv.ToString & "Attn: " & cAttn.ToString.Trim & vbCrLf
        rCust.Cells(2, 0).Text = cCityProv.ToString
        rCust.Cells(2, 0).Style.TextAlignVert = AlignVertEnum.Bottom
        rCust.Style.FontBold = True
        Return rCust
    End Function

    ''' <summary>
    ''' The estimate's own PstNo wins whenever it is not blank. Otherwise the value
    ''' ReturnNameOrDecription returns for the customer's PSTNO is used, and an estimate with no
    ''' Cust_Id and no PstNo prints blank. The rest is a four-column grid of label/value pairs, with
    ''' blank spacer rows 0 and 7.
    ''' </summary>
    Private Function FillVehicleInfo(ByVal vInfo As RenderTable) As RenderTable
        Dim cPstAcct As String = ""
        Dim cCust_Id As String = DBFOpen.GetStrData(TESTTable, "Cust_Id").ToString.Trim
        If cCust_Id.ToString.Trim.Length > 0 Then
            cCust_Id = FillInSpace(cCust_Id.ToString, 20)
            Dim cTemp As String = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCust_Id.ToString, "PSTNO", "").ToString.Trim
            If cTemp.ToString.Trim.Length > 0 Then
                cPstAcct = cTemp.ToString.Trim
            End If
        End If
        If cPstAcct.ToString.Trim.Length = 0 Or DBFOpen.GetStrData(TESTTable, "PstNo").ToString.Trim.Length > 0 Then
            cPstAcct = DBFOpen.GetStrData(TESTTable, "PstNo").ToString.Trim
        End If

        vInfo.Cols(1).Size = "18%"
        ' Trailing spaces count toward measured width, so the single-space spacer cells still take
        ' up room.
        vInfo.Style.MeasureTrailingSpaces = True
        vInfo.Cols(2).CellStyle.Padding.Left = "3mm"
        vInfo.Cols(1).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(3).CellStyle.Padding.Left = "1mm"

        vInfo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        vInfo.Cols(0).Style.FontBold = True
        vInfo.Cols(2).Style.FontBold = True
        vInfo.Cells(0, 0).Text = " "
        vInfo.Cells(1, 0).Text = "Plate No.: "
        vInfo.Cells(1, 1).Text = DBFOpen.GetStrData(TESTTable, "PlateNo").ToString.Trim
        vInfo.Cells(1, 2).Text = "Mileage: "
        ' Mileage gets thousands separators with the KmMp unit appended directly, so 123456 and KM
        ' give 123,456KM.
        vInfo.Cells(1, 3).Text = Format(DBFOpen.GetDoubleData(TESTTable, "Mileage"), "#,###,###") & DBFOpen.GetStrData(TESTTable, "KmMp").ToString.Trim
        vInfo.Cells(2, 0).Text = "Make: "
        vInfo.Cells(2, 1).Text = DBFOpen.GetStrData(TESTTable, "Make").ToString.Trim
        vInfo.Cells(2, 2).Text = "Unit #: "
        vInfo.Cells(2, 3).Text = DBFOpen.GetStrData(TESTTable, "UnitNo").ToString.Trim
        vInfo.Cells(3, 0).Text = "Vehicle ID: "
        vInfo.Cells(3, 1).Style.FontSize = 8
        vInfo.Cells(3, 1).Text = DBFOpen.GetStrData(TESTTable, "Veh_Id").ToString.Trim
        vInfo.Cells(3, 2).Text = "Year: "
        vInfo.Cells(3, 3).Text = Format(DBFOpen.GetInt32Data(TESTTable, "Year"), "####")
        vInfo.Cells(4, 0).Text = "Reg. No.: "
        vInfo.Cells(4, 1).Text = DBFOpen.GetStrData(TESTTable, "RegNo").ToString.Trim
        vInfo.Cells(4, 2).Text = "Model: "
        vInfo.Cells(4, 3).Text = DBFOpen.GetStrData(TESTTable, "Model").ToString.Trim
        vInfo.Cells(5, 0).Text = "P.O #: "
        vInfo.Cells(5, 1).Text = DBFOpen.GetStrData(TESTTable, "PONum").ToString.Trim
        ' The label comes from SysVar.iPstText, the same text FillTotals uses for the PST amount
        ' line.
        vInfo.Cells(5, 2).Text = SysVar.iPstText.ToString.Trim & " No.: "
        vInfo.Cells(5, 3).Text = cPstAcct.ToString.Trim
        vInfo.Cells(6, 0).Text = " "
        vInfo.Cells(6, 1).Text = " "
        vInfo.Cells(6, 2).Text = "Claim #: "
        vInfo.Cells(6, 3).Text = DBFOpen.GetStrData(TESTTable, "ClaimNo").ToString.Trim
        vInfo.Cells(7, 0).Text = "  "
        vInfo.Cells(7, 1).Text = " "
        vInfo.Cells(7, 2).Text = " "
        vInfo.Cells(7, 3).Text = " "

        vInfo.Style.FontBold = True
        vInfo.Style.FontSize = 9
        Return vInfo
    End Function

    ''' <summary>
    ''' Lays out a two-column label/amount table. nRow advances only for rows actually written, so
    ''' optional lines leave no gaps. Labour, Parts, Sub-Total, the tax line and Total always print.
    ''' Supplies, Levy and OtherTax1 to 4 print only when above zero, and Pst whenever it is
    ''' nonzero, so a negative Pst still shows. Example: Supplies 0, Levy 5, Pst 0 and no other
    ''' taxes give Labour, Parts, Levy, Sub-Total, GST and Total in rows 0 to 5.
    ''' </summary>
    Private Function FillTotals(ByVal rTot As RenderTable) As RenderTable
        rTot.Style.FontBold = True
        rTot.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rTot.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
        rTot.CellStyle.Padding.All = "1mm"
        rTot.Cols(0).CellStyle.Padding.Left = "15mm"
        rTot.Cols(0).CellStyle.Padding.Right = "5mm"
        rTot.Cols(1).CellStyle.Padding.Left = "15mm"
        ' Moves TESTTable to the estimate again, with the same key as PrEst_Load, before the
        ' amounts are read.
        TESTTable.Find("ESTNUM:" & nEstimate, "ESTIMATE_ESTNUM", False, False)

        rTot.Cells(0, 0).Text = "Total " & IIf(RetIsItUS() = True, "Labor", "Labour") & ": "
        ' Every amount is read as stored on the estimate record; none is recomputed from the
        ' detail lines.
        rTot.Cells(0, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "Labour"), "$###,###,##0.00")

        rTot.Cells(1, 0).Text = "Total Parts: "
        rTot.Cells(1, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "Parts"), "$###,###,##0.00")
        Dim nRow As Integer
        nRow = 2
        If DBFOpen.GetDoubleData(TESTTable, "Supplies") > 0 Then
            rTot.Cells(nRow, 0).Text = "Shop Supplies: "
            rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "Supplies"), "$###,###,##0.00")
            nRow = nRow + 1
        End If
        If DBFOpen.GetDoubleData(TESTTable, "Levy") > 0 Then
            rTot.Cells(nRow, 0).Text = "Environment Handling Levy: "
            rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "Levy"), "$###,###,##0.00")
            nRow = nRow + 1
        End If

        rTot.Cells(nRow, 0).Text = "Sub-Total: "
        rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "SubTot"), "$###,###,##0.00")
        nRow = nRow + 1
        If TESTTable.Get("EstDate").IsNull = False Then
            rTot.Cells(nRow, 0).Text = cGstText.ToString.Trim & ": "
        Else
            rTot.Cells(nRow, 0).Text = cGstText.ToString.Trim & ": "
        End If
        rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "Gst"), "$###,###,##0.00")
        nRow = nRow + 1
        If DBFOpen.GetDoubleData(TESTTable, "Pst") <> 0 Then
            rTot.Cells(nRow, 0).Text = SysVar.iPstText.ToString.Trim & ": "
            rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "Pst"), "$###,###,##0.00")
            nRow = nRow + 1
        End If
        If DBFOpen.GetDoubleData(TESTTable, "OtherTax1") > 0 Then
            rTot.Cells(nRow, 0).Text = SysVar.iOtherTax1Text.ToString.Trim & ": "
            rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "OtherTax1"), "$###,###,##0.00")
            nRow = nRow + 1
        End If

        If DBFOpen.GetDoubleData(TESTTable, "OtherTax2") > 0 Then
            rTot.Cells(nRow, 0).Text = SysVar.iOtherTax2Text.ToString.Trim & ": "
            rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "OtherTax2"), "$###,###,##0.00")
            nRow = nRow + 1
        End If

        If DBFOpen.GetDoubleData(TESTTable, "OtherTax3") > 0 Then
            rTot.Cells(nRow, 0).Text = SysVar.iOtherTax3Text.ToString.Trim & ": "
            rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "OtherTax3"), "$###,###,##0.00")
            nRow = nRow + 1
        End If

        If DBFOpen.GetDoubleData(TESTTable, "OtherTax4") > 0 Then
            rTot.Cells(nRow, 0).Text = SysVar.iOtherTax4Text.ToString.Trim & ": "
            rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "OtherTax4"), "$###,###,##0.00")
            nRow = nRow + 1
        End If

        rTot.Cells(nRow, 0).Text = "Total: "
        rTot.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TESTTable, "Total"), "$###,###,##0.00")
        Return rTot
    End Function

    ''' <summary>
    ''' Each call replaces the page header. Logo.Bmp must exist in the user data path, because
    ''' reading it throws when the file is missing.
    ''' </summary>
    Private Sub MakeHeader()
        'Make the page header.
        Dim rHeadTable As New RenderTable(Pdoc)
        ' The header is assigned before it is filled. The layout holds this same object, so the
        ' changes below still appear.
        Pdoc.PageLayout.PageHeader = rHeadTable
        rHeadTable.Style.Borders.Bottom = LineDef.Default
        rHeadTable.Style.Spacing.Bottom = ".5mm"
        rHeadTable.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rHeadTable.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rHeadTable.Cols(3).SizingMode = TableSizingModeEnum.Auto
        rHeadTable.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rHeadTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rHeadTable.Style.MeasureTrailingSpaces = True
        ' The logo file is read fully into a byte array, and the image is built from a
        ' MemoryStream over it, so the file itself is closed once ReadAllBytes returns.
        Dim cPath As String = ReturnUserDataPath().ToString
        Dim img As RenderImage = New RenderImage() With {
                .Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(cPath.ToString & "Logo.Bmp")))
                }
        img.Height = "2.25cm"
        ' Rows 0 and 1 are a header group; the logo spans rows 0 to 3 in column 0.
        rHeadTable.RowGroups(0, 2).Header = TableHeaderEnum.Page
        rHeadTable.Cells(0, 0).RenderObject = img
        rHeadTable.Cells(0, 0).SpanRows = 4

        ' When lPrintNameOnEstimate is False, cell (0,1) stays empty and the address block below
        ' still prints.
        If lPrintNameOnEstimate = True Then
            rHeadTable.Cells(0, 1).Text = SysVar.iClientName.ToString.Trim
            rHeadTable.Cells(0, 1).Style.TextColor = Color.Red
            rHeadTable.Cells(0, 1).Style.FontSize = 18
            rHeadTable.Cells(0, 1).Style.FontUnderline = True
        End If

        Dim cPh As String = ""
        Dim cAdd1 As String = ""
        Dim cAdd2 As String = ""
        Dim cWebEmail As String = ""
        Dim lFound As Boolean = True
        Dim dsTemp As New DataSet()
        ' Same retry-or-cancel loop as LoadSysInvDefaults. On Cancel the empty table leaves all
        ' four header strings empty.
        Dim cSqlStr As String = "SELECT COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO, INVHEAD FROM SYSVALUE"
        While lFound
            Try
                Dim adapter As New VistaDB.Provider.VistaDBDataAdapter() With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlStr.ToString, TConn)}
                adapter.Fill(dsTemp, "SYSVALUE")
                lFound = False
                adapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFound = False
                    If Not dsTemp.Tables.Contains("SYSVALUE") Then dsTemp.Tables.Add("SYSVALUE")
                End If
            End Try
        End While
        Dim i As Integer
        ' Each SYSVALUE row overwrites the strings, so the last row is used. ADDR2, when present,
        ' follows ADDR1 after three spaces. The postal code follows the city line after one space,
        ' and FAX follows the phone after three spaces and the FAX label.
        For i = 0 To dsTemp.Tables("SYSVALUE").Rows.Count - 1
            cAdd1 = dsTemp.Tables("SYSVALUE").Rows(i).Item("ADDR1").ToString.Trim
            If dsTemp.Tables("SYSVALUE").Rows(i).Item("ADDR2").ToString.Trim.Length > 0 Then
                cAdd1 = cAdd1 & "   " & dsTemp.Tables("SYSVALUE").Rows(i).Item("ADDR2").ToString.Trim
            End If
            cAdd2 = CityProv(dsTemp.Tables("SYSVALUE").Rows(i).Item("CITY").ToString, dsTemp.Tables("SYSVALUE").Rows(i).Item("PROVINCE").ToString, "").ToString.Trim
            cAdd2 = cAdd2 & " " & dsTemp.Tables("SYSVALUE").Rows(i).Item("POSTALCODE").ToString.Trim
            cPh = "Telephone " & ReturnPhoneFormat(dsTemp.Tables("SYSVALUE").Rows(i).Item("PHONE").ToString).ToString.Trim
            If dsTemp.Tables("SYSVALUE").Rows(i).Item("FAX").ToString.Trim.Length > 0 Then
                cPh = cPh & "   FAX  " & ReturnPhoneFormat(dsTemp.Tables("SYSVALUE").Rows(i).Item("FAX").ToString).ToString.Trim
            End If
            cWebEmail = ""
            If dsTemp.Tables("SYSVALUE").Rows(i).Item("EMAIL").ToString.Trim.Length > 0 Then
                cWebEmail = cWebEmail & dsTemp.Tables("SYSVALUE").Rows(i).Item("EMAIL").ToString.Trim
            End If
            If dsTemp.Tables("SYSVALUE").Rows(i).Item("WEBSITE").ToString.Trim.Length > 0 Then
                cWebEmail = cWebEmail & "  " & dsTemp.Tables("SYSVALUE").Rows(i).Item("WEBSITE").ToString.Trim
            End If
            ' Trimming removes the leading separator when only WEBSITE is set.
            cWebEmail = cWebEmail.ToString.Trim
        Next
        dsTemp.Dispose()

        rHeadTable.Cells(1, 1).Style.FontSize = 8

        ' The four lines go in column 1, spanning rows 1 to 4, in small italic text centered
        ' vertically.
        rHeadTable.Cells(1, 1).Text = cAdd1.ToString.Trim & vbCrLf & cAdd2.ToString.Trim & vbCrLf & cPh.ToString.Trim & vbCrLf & cWebEmail.ToString.Trim
        rHeadTable.Cells(1, 1).SpanRows = 4
        rHeadTable.Cells(1, 1).Style.FontItalic = True
        rHeadTable.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center

        ' Runs of spaces in rows 1 to 3 of column 2 keep their width because MeasureTrailingSpaces
        ' is on, so they reserve space on the right of the header.
        rHeadTable.Cells(1, 2).Text = "                   "
        rHeadTable.Cells(2, 2).Text = "                   "
        rHeadTable.Cells(3, 2).Text = "                   "
        rHeadTable.Cols(2).Style.FontBold = True
        rHeadTable.Cols(3).Style.FontBold = True
    End Sub

    ''' <summary>
    ''' Builds a two-row page footer. The first row is the small italic legal text across all three
    ''' columns. The second holds a thank-you note and a page counter whose [PageNo] and [PageCount]
    ''' tags the C1 document fills in when it generates pages.
    ''' </summary>
    Private Sub MakeFooter()
        'Make the page footer.
        Dim rFootTable As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageFooter = rFootTable
        rFootTable.Cells(0, 0).Text = cLegalEst.ToString.Trim
        rFootTable.Cells(0, 0).SpanCols = 3
        rFootTable.Cells(0, 0).Style.FontSize = 6
        rFootTable.Cells(0, 0).Style.FontItalic = True
        rFootTable.Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center
        rFootTable.Cells(0, 0).CellStyle.Padding.Bottom = "2mm"
        rFootTable.Cells(1, 0).Text = "Thank you for your business !"
        rFootTable.Cells(1, 0).Style.FontItalic = True
        rFootTable.Cells(1, 0).Style.FontSize = 9
        rFootTable.Cells(1, 0).Style.TextColor = Color.Red
        rFootTable.Cells(1, 1).Text = " "
        rFootTable.Cells(1, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        rFootTable.Cells(1, 2).Text = "Page: [PageNo] of [PageCount]"
        rFootTable.Cells(1, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        rFootTable.Cells(1, 2).Style.FontBold = True
        rFootTable.Cells(1, 2).Style.FontSize = 10
    End Sub
End Class
