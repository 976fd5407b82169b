' Builds a printable purchase order for one PO number and lets the user preview it, print it or
' e-mail it as a PDF. The constructor stores the PO number, and Load opens the PO header table,
' positions it on that PO and reads the reprint count and the in-house PO number. PrHead then lays
' out one copy for each checked box (vendor, office, accounting) by setting cWhich and calling
' MakeHeader, MakeFooter and MakeBody, with a page break between copies. MakeBody gathers the
' vendor, PO-info, parts, notes and totals tables, and FillPartsDetail must run before FillTotals
' because the total passes through nTotal. Printing or e-mailing sets lPrinted, and closing the
' form then writes the incremented reprint count back to the PO table.
Option Compare Text

Public Class PrPo ' Display P.O (Print Purchase Order)

    ''' <summary>
    ''' Per-form state shared by the builders: nPoNum is the PO key, nPrintNum the stored reprint
    ''' count (written back on close), cWhich the copy label that FillPoHeadInfo prints, cUserPoNum
    ''' the trimmed in-house number, nTotal the grand total that FillPartsDetail writes and
    ''' FillTotals reads, and lPrinted whether this session printed or e-mailed.
    ''' </summary>
    Dim nPoNum As Long, nPrintNum As Long, cWhich As String, cUserPoNum As String, nTotal As Double, lPrinted As Boolean
    ''' <summary>
    ''' Opened in Load and positioned on the PO row by Find; every GetStrData and GetInt64Data read
    ''' of header fields relies on that current row, and the table is closed in FormClosing.
    ''' </summary>
    Dim TPOHeaderTable As VistaDB.DDA.IVistaDBTable

    ''' <summary>
    ''' Only stores the PO number; no database work happens until the Load event.
    ''' </summary>
    Friend Sub New(ByVal nPO As Long)
        InitializeComponent() 'Required by the Windows Form Designer
        nPoNum = nPO
    End Sub

    ''' <summary>
    ''' The empty table's BreakBefore forces whatever is added next onto a new page, so each copy
    ''' starts on its own sheet.
    ''' </summary>
    Private Sub InvPageBreak()
        Dim rPageBreak As New C1.C1Preview.RenderTable(Pdoc) 'Page Break
        rPageBreak.BreakBefore = C1.C1Preview.BreakEnum.Page
        Pdoc.Body.Children.Add(rPageBreak)
    End Sub

    ''' <summary>
    ''' Entry point for preview, print and e-mail: configures the document once, then appends one
    ''' full copy per checked box and generates after each. Callers clear Pdoc afterwards so the
    ''' next call starts from an empty body.
    ''' </summary>
    Private Sub PrHead()

        Dim nPagesWanted As Integer

        ' The watermark appears only when the stored reprint count is at least 1; for example, a
        ' count of 2 prints "Re-Print - 2" in grey, 5 cm down each page. The count comes from the
        ' table row, and this form changes it only when it closes.
        If DBFOpen.GetInt64Data(Me.TPOHeaderTable, "ReprintNo") >= 1 Then
            Dim PageLayout As New C1.C1Preview.PageLayout
            Dim Watermark As New C1.C1Preview.RenderText("Re-Print - " & Format(DBFOpen.GetInt64Data(Me.TPOHeaderTable, "RePrintNo"), "##0"), New System.Drawing.Font("STENCIL", 32, System.Drawing.FontStyle.Regular), System.Drawing.Color.Gray, C1.C1Preview.AlignHorzEnum.Center)
            Watermark.Y = New C1.C1Preview.Unit(5, C1.C1Preview.UnitTypeEnum.Cm)
            PageLayout.Watermark = Watermark
            Pdoc.PageLayout = PageLayout
        End If

        Pdoc.AllowNonReflowableDocs = True

        ' Margins are given as unit strings, here three tenths of an inch on every side.
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.Style.TextColor = Color.Black

        ' Each copy rebuilds the page header and footer and its own body; only cWhich changes
        ' between copies, so the three copies differ in their "COPY FOR" line.
        If Me.ChkVendor.Checked = True Then
            cWhich = "VENDOR"
            MakeHeader()
            MakeFooter()
            MakeBody()
            Pdoc.Generate()
            ' nPagesWanted is only tested for being above zero, so a page break goes in front of a
            ' copy only when an earlier copy was added. With only Office and Accounting checked,
            ' the office copy starts the document with no break and the accounting copy follows a
            ' break; with nothing checked, nothing is added.
            nPagesWanted = 1
        End If

        If Me.ChkOffice.Checked = True Then

            cWhich = "OFFICE"
            If nPagesWanted > 0 Then
                InvPageBreak()
            End If

            MakeHeader()
            MakeFooter()
            MakeBody()
            Pdoc.Generate()
            nPagesWanted = 2
        End If

        If Me.ChkAccounting.Checked = True Then
            cWhich = "ACCOUNTING"
            If nPagesWanted > 0 Then
                InvPageBreak()
            End If

            MakeHeader()
            MakeFooter()
            MakeBody()
            Pdoc.Generate()
        End If

    End Sub

    ''' <summary>
    ''' Adds one to the reprint count loaded in Load and stores it with an UPDATE on the PO row. For
    ''' example, a loaded count of 0 is saved as 1, so the next time the form opens the copies carry
    ''' a "Re-Print - 1" watermark.
    ''' </summary>
    Private Sub UpdatePOPrintNum()
        Dim cmdUpdate As VistaDB.Provider.VistaDBDataAdapter
        Dim strUpdate As String

        nPrintNum += 1 'Increment Print Number 

        ' The statement is built by joining the two numeric values straight into the SQL text.
        strUpdate = "UPDATE PO SET REPRINTNO = " & nPrintNum & " WHERE PONUM = " & nPoNum

        Try
            cmdUpdate = New VistaDB.Provider.VistaDBDataAdapter
            cmdUpdate.UpdateCommand = New VistaDB.Provider.VistaDBCommand(strUpdate.ToString, SysVar.TConn)
            cmdUpdate.UpdateCommand.ExecuteNonQuery()
            cmdUpdate.Dispose()

        Catch DRALEVOException As Exception
            MsgBox(DRALEVOException.Message, MsgBoxStyle.Critical, "Update Purchase Order Database Connection - SQL Error")
        End Try

    End Sub

    ''' <summary>
    ''' The reprint count goes up by exactly one per form session in which printing or e-mailing
    ''' happened, however many times the user printed; preview alone never counts.
    ''' </summary>
    Private Sub PrPo_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If lPrinted = True Then
            UpdatePOPrintNum()
        End If

        nPoNum = Nothing
        cWhich = Nothing
        nTotal = Nothing
        cUserPoNum = Nothing
        nPrintNum = Nothing
        lPrinted = Nothing

        ' Releases the header table opened in Load and the document; this handler assumes Load ran
        ' and opened the table.
        TPOHeaderTable.Close()
        TPOHeaderTable.Dispose()
        Pdoc.Dispose()

    End Sub

    Private Sub PrPo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into a Tab press so Enter moves focus to the next control; a form-level
        ' KeyDown sees keystrokes aimed at child controls only when the form's KeyPreview is on.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must run before anything else reads header fields, because every builder reads from this
        ' table.
        Me.TPOHeaderTable = DBFOpen.OpenOneFile("PO")
        lPrinted = False

        Call SysFunc.LoadSysLogoFile()

        ' ***** Tooltip Info *****
        Me.ToolTip.SetToolTip(Me.ChkVendor, "Print Vendor Copy")
        Me.ToolTip.SetToolTip(Me.ChkAccounting, "Print PO copy for Accounting.")
        Me.ToolTip.SetToolTip(Me.ChkOffice, "Print PO Copy for Office use")
        Me.ToolTip.SetToolTip(Me.ChkUserPoNum, "Print In-House P.O Number. If In House P.O number blank then System generated P.O number will print")
        Me.ToolTip.SetToolTip(Me.BtnPrint, "Print PO directly to Printer")
        Me.ToolTip.SetToolTip(Me.BtnPreview, "Preview PO")
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print PO Screen")

        ' Seeks the PO row by its PONUM key on the PO_PONUM index; the reprint count and in-house
        ' number below come from this row.
        TPOHeaderTable.Find("PONUM:" & nPoNum, "PO_PONUM", False, False)

        nPrintNum = DBFOpen.GetInt64Data(Me.TPOHeaderTable, "RePrintNo")

        ' The office, accounting and in-house-number boxes start unchecked; ChkVendor keeps
        ' whatever state the designer gave it.
        Me.ChkAccounting.Checked = False
        Me.ChkOffice.Checked = False
        Me.ChkAccounting.Checked = False
        Me.ChkOffice.Checked = False
        Me.ChkUserPoNum.Checked = False

        cUserPoNum = ""
        ' A blank in-house number means the system PO number is printed and used in e-mail
        ' subjects even when ChkUserPoNum is checked.
        cUserPoNum = DBFOpen.GetStrData(Me.TPOHeaderTable, "UserPoNum").ToString.Trim

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown with ShowDialog, which runs FormClosing and its
        ' reprint-count update.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds the document, shows it modally, then clears it; lPrinted is not set, so previewing
    ''' does not count as a reprint.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        Cursor.Current = Cursors.WaitCursor
        PrHead()

        Dim PoPrPreview As New PreviewNew(Pdoc, "Print Parts Purchase Order (P.O)", False)

        PoPrPreview.ShowDialog(Me)

        PoPrPreview.Dispose()

        ' Clearing is needed because PrHead only appends; without it the next build would add a
        ' second set of copies to the first.
        Pdoc.Clear()
        GC.Collect()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' The buttons stay disabled while the document is built so no second build can start on the
    ''' same Pdoc.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        PrHead()

        Dim PoPr As New PreviewNew(Pdoc, "Print Parts Purchase Order (P.O)", True)

        PoPr.Show(Me)
        PoPr.Dispose()

        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True

        ' Marks the session as printed so FormClosing writes the incremented reprint count.
        lPrinted = True

    End Sub

    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click

        Dim nAns As Long
        ' Any answer other than No goes on to build and mail the PDF.
        nAns = MsgBox("E-Mail Purchase Order in PDF format?", MsgBoxStyle.YesNo, "E-Mail Purchase Order")

        If nAns = MsgBoxResult.No Then
        Else
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            BtnEMail.Enabled = False

            Cursor.Current = Cursors.WaitCursor

            Dim ProgressForm As New FrmStatus()
            ProgressForm.Show("Creating PDF File.... Please wait.....")

            PrHead()

            Cursor.Current = Cursors.WaitCursor

            ' The PDF is written to a fixed name, PO.PDF, in the user data folder, so each e-mail
            ' replaces the file from the previous one; the document is cleared right after, as in
            ' preview and print.
            Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & "PO.PDF", True)
            Pdoc.Clear()

            Cursor.Current = Cursors.WaitCursor

            ProgressForm.Dispose()

            Dim cVend As String, cEmaildescription As String = ""

            ' The vendor e-mail address is looked up only when the PO has a vendor code, and the
            ' code goes through FillInSpace with width 20, the same form FillCustInfo uses for its
            ' VENDOR query; without a vendor the recipient is empty.
            If DBFOpen.GetStrData(Me.TPOHeaderTable, "Vendor").ToString.Trim.Length > 0 Then
                cVend = DBFOpen.GetStrData(Me.TPOHeaderTable, "VENDOR").ToString.Trim
                cVend = SysFunc.FillInSpace(cVend.ToString, 20)
                cEmaildescription = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVend.ToString, "EMAIL", "").ToString.Trim
            End If

            Dim cSub As String, cBody As String

            ' The in-house number is used only when ChkUserPoNum is checked and the number is not
            ' blank. Otherwise Str gives the system number with a leading space for positive
            ' values, which Trim removes: PO 1045 becomes "Re: P.O: 1045   P.O Attached in PDF
            ' format".
            If cUserPoNum.ToString.Trim.Length > 0 And Me.ChkUserPoNum.Checked = True Then
                cSub = "Re: P.O: " & cUserPoNum.ToString.Trim & "   P.O Attached in PDF format"
                cBody = "Re: P.O: " & cUserPoNum.ToString.Trim
            Else
                cSub = "Re: P.O: " & Str(nPoNum).ToString.Trim & "   P.O Attached in PDF format"
                cBody = "Re: P.O: " & Str(nPoNum).ToString.Trim
            End If

            Dim EmailForm As New EMail(cEmaildescription.ToString, " ", " ", cSub, "PO.PDF", cBody.ToString)

            EmailForm.ShowDialog()
            EmailForm.Dispose()
            Me.Refresh()

            Cursor.Current = Cursors.Default

            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnEMail.Enabled = True
            BtnPrint.Enabled = True

            ' E-mailing counts as printing, so closing the form will raise the reprint count.
            lPrinted = True

        End If

    End Sub

    ''' <summary>
    ''' Builds one copy's body from three tables added in order: a title table holding the vendor
    ''' block and the PO info side by side, the parts grid, and a bottom table with the notes on the
    ''' left and the total on the right.
    ''' </summary>
    Private Sub MakeBody()  'Create Detail

        ' Resets the total so a failed parts query leaves this copy showing $0.00 rather than the
        ' previous copy's figure.
        nTotal = 0

        Dim rTable As New C1.C1Preview.RenderTable(Pdoc)
        Dim rBody As C1.C1Preview.RenderTable

        ' Restarts page numbering at 1 at the page break where this table begins, so each copy
        ' counts its own pages in the footer.
        rTable.PageNumberingChange = New C1.C1Preview.PageNumberingChange(C1.C1Preview.PageNumberingChangeModeEnum.AtBreak, 1)

        With rTable

            ' Table Headers, style and info...
            .Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"
            ' Rows 1 and 2 of the title table are marked as a header that repeats on every page of
            ' the copy.
            .RowGroups(1, 2).Header = C1.C1Preview.TableHeaderEnum.Repeat

            .Rows(0).Style.Borders.Top = C1.C1Preview.LineDef.Default
            .Rows(0).Style.Borders.Bottom = C1.C1Preview.LineDef.Default
            .Rows(0).Style.Borders.Right = C1.C1Preview.LineDef.Default
            .Rows(0).Style.Borders.Left = C1.C1Preview.LineDef.Default

            .Cells(0, 1).Style.Borders.Left = C1.C1Preview.LineDef.Default

            .Rows(0).Style.BackColor = Color.LightGray

            ' The title cell spans both columns, above the vendor and PO-info cells in row 1.
            .Cells(0, 0).SpanCols = 2

            ' For example, in-house number "A-77" with TypeCode "PARTS" gives "PURCHASE ORDER  #:
            ' A-77  PARTS"; a blank in-house number or an unchecked box falls back to the system
            ' PO number.
            If ChkUserPoNum.Checked = True Then
                If cUserPoNum.ToString.Trim.Length > 0 Then
                    .Cells(0, 0).Text = "PURCHASE ORDER  #:  " & cUserPoNum.ToString.Trim & "  " & DBFOpen.GetStrData(Me.TPOHeaderTable, "TypeCode").ToString.Trim
                Else
                    .Cells(0, 0).Text = "PURCHASE ORDER  #:  " & Str(nPoNum).ToString.Trim & "  " & DBFOpen.GetStrData(Me.TPOHeaderTable, "TypeCode").ToString.Trim
                End If
            Else
                .Cells(0, 0).Text = "PURCHASE ORDER  #:  " & Str(nPoNum).ToString.Trim & "  " & DBFOpen.GetStrData(Me.TPOHeaderTable, "TypeCode").ToString.Trim
            End If

            .Rows(0).Style.FontBold = True
            .Rows(0).Style.FontSize = 16
            .Rows(0).Style.TextColor = Color.Black

            Dim rVend As New C1.C1Preview.RenderTable(Pdoc)
            ' The Fill functions fill the table they are passed and return that same object.
            rVend = FillCustInfo(rVend)

            Dim rInfo As New C1.C1Preview.RenderTable(Pdoc) ' P.O Info
            rInfo = FillPoHeadInfo(rInfo)

            .Cells(1, 0).RenderObject = rVend
            .Cells(1, 1).RenderObject = rInfo

        End With


        Dim rPartDetail As New C1.C1Preview.RenderTable(Pdoc)

        rPartDetail = FillPartsDetail(rPartDetail)

        ' Grid lines are set after filling, so every cell, padding rows included, gets borders.
        rPartDetail.Style.GridLines.All = C1.C1Preview.LineDef.Default
        rPartDetail.Style.GridLines.Horz = C1.C1Preview.LineDef.Default
        rPartDetail.Style.GridLines.Vert = C1.C1Preview.LineDef.Default

        ' P.O Header, parts detail and signature / totals
        rBody = New C1.C1Preview.RenderTable(Pdoc)

        rBody.Style.Spacing.Top = "3mm"

        Dim rSig As New C1.C1Preview.RenderTable(Pdoc) ' Signature Block
        rSig = FillSigNature(rSig)

        Dim rTotal As New C1.C1Preview.RenderTable(Pdoc)

        rTotal.Style.GridLines.All = C1.C1Preview.LineDef.Default

        ' FillTotals must run after FillPartsDetail, because it prints nTotal, which
        ' FillPartsDetail has just set.
        rTotal = FillTotals(rTotal)

        rBody.Cells(0, 0).RenderObject = rSig
        rBody.Cells(0, 1).RenderObject = rTotal

        ' Column 1 is sized to the totals table, leaving the rest of the width to the notes cell.
        rBody.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto

        rTotal.Width = C1.C1Preview.Unit.Auto
        rTotal.ColumnSizingMode = C1.C1Preview.TableSizingModeEnum.Auto

        Pdoc.Body.Children.Add(rTable)
        Pdoc.Body.Children.Add(rPartDetail)
        Pdoc.Body.Children.Add(rBody)

    End Sub

    ''' <summary>
    ''' Puts only the PO header's Notes field, in bold, into cell (0,0), top-aligned with 150
    ''' percent line spacing.
    ''' </summary>
    Private Function FillSigNature(ByVal rSig As C1.C1Preview.RenderTable) As C1.C1Preview.RenderTable

        Dim rPara As New C1.C1Preview.RenderParagraph(Pdoc), stylePara As C1.C1Preview.Style

        stylePara = rPara.Style.Children.Add()
        stylePara.FontBold = True

        rPara.Content.AddText(DBFOpen.GetStrData(Me.TPOHeaderTable, "Notes").ToString.Trim, stylePara)

        rSig.Cells(0, 0).RenderObject = rPara
        rSig.Cells(0, 0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top
        rSig.Cells(0, 0).Style.LineSpacing = 150

        Return rSig

    End Function


    ''' <summary>
    ''' Fills the parts grid: a repeating header row, then for each PODET line of this PO, sorted by
    ''' PARTNO, a main row, an optional note row and an optional vehicle row. It pads the grid to
    ''' row 20 and leaves the sum of the TOTAL column in nTotal.
    ''' </summary>
    Private Function FillPartsDetail(ByVal rDetail As C1.C1Preview.RenderTable) As C1.C1Preview.RenderTable

        Dim rInfo As Integer, nTot As Double, nInvNum As Long, cString As String, cPartNo As String

        With rDetail

            ' Padding of 1 mm and font size 9 apply to every cell in the grid.
            .CellStyle.Padding.All = "1mm"

            rDetail.Style.FontSize = 9

            ' Row 0 repeats at the top of each page the grid runs onto.
            .RowGroups(0, 1).Header = C1.C1Preview.TableHeaderEnum.Repeat

            .Rows(0).Style.TextColor = Color.Black
            .Rows(0).Style.BackColor = Color.LightGray

            .Cells(0, 0).Text = "QTY"
            .Cells(0, 1).Text = "MANUFACTURER CODE"
            .Cells(0, 2).Text = "PART CODE"
            .Cells(0, 3).Text = "DESCRIPTION"
            .Cells(0, 4).Text = "EACH"
            .Cells(0, 5).Text = "TOTAL"

            .Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
            ' Quantity, each and total columns size to their content and are right-aligned so
            ' figures line up.
            .Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

            .Cols(4).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
            .Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            .Cols(5).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
            .Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

            .Rows(0).Style.FontBold = True

        End With

        ' rInfo is the next free grid row; row 0 is the header, and one PODET line can use up to
        ' three rows.
        rInfo = 1 'First Row is 1
        nTot = 0

        Dim TopPartsTable As VistaDB.DDA.IVistaDBTable = DBFOpen.OpenOneFile("PARTS")

        ' Repositions the header table on this PO, since the header reads elsewhere depend on its
        ' current row.
        TPOHeaderTable.Find("PONUM:" & nPoNum, "PO_PONUM", False, False)

        Dim dSet As New DataSet

        Dim cFields As String = "PONUM, QTY, PARTNO, PRICE, TOTAL, PARTSDESC, NOTES, INVOICE, ORDERNUM"
        Dim cQry As String = "SELECT " & cFields.ToString & " FROM PODET WHERE PONUM = " & nPoNum & " ORDER BY PARTNO"

        ' If the query fails, the error is shown, the parts table is released and the grid comes
        ' back with only its header; nTotal then keeps the 0 that MakeBody set.
        Try
            Dim DataAdap As New VistaDB.Provider.VistaDBDataAdapter
            DataAdap.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQry.ToString, SysVar.TConn)
            DataAdap.Fill(dSet, "PODET")
            DataAdap.Dispose()

        Catch DRALEVOException As Exception
            MsgBox(DRALEVOException.Message, MsgBoxStyle.Critical, "PO Detail Database Connection - SQL Error")
            TopPartsTable.Close()
            TopPartsTable.Dispose()
            dSet.Dispose()
            Return rDetail
        End Try

        Dim nCnt As Integer

        For nCnt = 0 To dSet.Tables("PODET").Rows.Count - 1

            cPartNo = dSet.Tables("PODET").Rows(nCnt).Item("PARTNO").ToString.Trim

            ' Strings.Format with "###,###,###" groups thousands, so 1200 shows as "1,200" and a
            ' quantity of 0 shows as an empty cell.
            rDetail.Cells(rInfo, 0).Text = Format(dSet.Tables("PODET").Rows(nCnt).Item("QTY"), "###,###,###")

            ' With a part number, the three middle columns come from the PARTS record and stay
            ' empty if the lookup fails. Without one, the line's own PARTSDESC text spans columns
            ' 1 to 3.
            If cPartNo.ToString.Trim.Length > 0 Then
                cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)

                If TopPartsTable.Find("PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) = True Then
                    rDetail.Cells(rInfo, 1).Text = DBFOpen.GetStrData(TopPartsTable, "FactPartNo").ToString.Trim
                    rDetail.Cells(rInfo, 2).Text = DBFOpen.GetStrData(TopPartsTable, "PartNo").ToString.Trim
                    rDetail.Cells(rInfo, 3).Text = DBFOpen.GetStrData(TopPartsTable, "Descript").ToString.Trim
                End If

            Else
                rDetail.Cells(rInfo, 1).SpanCols = 3
                rDetail.Cells(rInfo, 1).Text = dSet.Tables("PODET").Rows(nCnt).Item("PARTSDESC").ToString.Trim
            End If

            ' Money uses "$###,###,##0.00": 1234.5 shows as "$1,234.50" and 0 as "$0.00".
            rDetail.Cells(rInfo, 4).Text = Format(dSet.Tables("PODET").Rows(nCnt).Item("PRICE"), "$###,###,##0.00")
            rDetail.Cells(rInfo, 5).Text = Format(dSet.Tables("PODET").Rows(nCnt).Item("TOTAL"), "$###,###,##0.00")

            rDetail.Rows(rInfo).Style.TextColor = Color.Black
            ' The running total sums every line's TOTAL, including lines whose part lookup failed.
            nTot += dSet.Tables("PODET").Rows(nCnt).Item("TOTAL")

            rInfo += 1

            ' The note row goes after the main row and spans columns 1 to 5, leaving the quantity
            ' column empty.
            If dSet.Tables("PODET").Rows(nCnt).Item("NOTES").ToString.Trim.Length > 0 Then
                rDetail.Cells(rInfo, 1).SpanCols = 5
                rDetail.Cells(rInfo, 1).Text = dSet.Tables("PODET").Rows(nCnt).Item("NOTES").ToString.Trim
                rInfo += 1

            End If

            ' 21-NOV-2014 Changes to incorporate Work Order / Invoice P.O functionality 

            If dSet.Tables("PODET").Rows(nCnt).Item("INVOICE") > 0 Or dSet.Tables("PODET").Rows(nCnt).Item("ORDERNUM") > 0 Then

                ' An invoice number above zero takes precedence; the work order number is used
                ' only when INVOICE is not above zero. The vehicle row joins four fields from the
                ' found record after a "VEHICLE VIN: " label.
                nInvNum = dSet.Tables("PODET").Rows(nCnt).Item("INVOICE")

                If nInvNum > 0 Then

                    ' Looks up the invoice in a table held in SysVar, moving that table to this
                    ' invoice's record.
                    If SysVar.TInvoiceTable.Find("INVOICE:" & nInvNum, "INVOICE_INVOICE", False, False) = True Then
                        cString = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Veh_Id").ToString.Trim & "    " & DBFOpen.GetStrData(SysVar.TInvoiceTable, "SixId").ToString.Trim & "  UNIT #: " & DBFOpen.GetStrData(SysVar.TInvoiceTable, "UnitNo").ToString.Trim & "   PLATE #: " & DBFOpen.GetStrData(SysVar.TInvoiceTable, "PlateNo").ToString.Trim

                        If cString.ToString.Trim.Length > 0 Then
                            rDetail.Cells(rInfo, 1).SpanCols = 5
                            rDetail.Cells(rInfo, 1).Text = "VEHICLE VIN: " & cString.ToString.Trim
                            rInfo += 1
                        End If
                    End If

                Else
                    ' Same vehicle row as for an invoice, but read from the work order table found
                    ' by ORDERNUM.
                    nInvNum = dSet.Tables("PODET").Rows(nCnt).Item("ORDERNUM")
                    If nInvNum > 0 Then

                        If SysVar.TWOrderTable.Find("ORDERNUM:" & nInvNum, "WORDER_ORDERNUM", False, False) = True Then
                            cString = DBFOpen.GetStrData(SysVar.TWOrderTable, "Veh_Id").ToString.Trim & "    " & DBFOpen.GetStrData(SysVar.TWOrderTable, "SixId").ToString.Trim & "   UNIT #: " & DBFOpen.GetStrData(SysVar.TWOrderTable, "UnitNo").ToString.Trim & "   PLATE #: " & DBFOpen.GetStrData(SysVar.TWOrderTable, "PlateNo").ToString.Trim

                            If cString.ToString.Trim.Length > 0 Then
                                rDetail.Cells(rInfo, 1).SpanCols = 5
                                rDetail.Cells(rInfo, 1).Text = "VEHICLE VIN: " & cString.ToString.Trim
                                rInfo += 1
                            End If
                        End If
                    End If
                End If
            End If

        Next nCnt

        dSet.Dispose()

        TopPartsTable.Close()
        TopPartsTable.Dispose()

        ' Short orders are padded with single-space rows through row 20 so the grid keeps a
        ' minimum height; for example, three lines without notes end with rInfo = 4, adding 17
        ' blank rows (4 to 20).
        If rInfo < 20 Then
            For rInfo = rInfo To 20
                rDetail.Cells(rInfo, 1).Text = " "
            Next
        End If

        ' Hands the grand total to FillTotals through the shared field.
        nTotal = nTot 'Save Grand Totals to print at end of P.O

        Return rDetail

    End Function

    ''' <summary>
    ''' Builds the vendor address block: it reads the vendor's name and address, keeps up to six
    ''' lines in cBuffer slots 1 to 6, and writes the non-blank ones into column 1 from row 1 down,
    ''' with a "VENDOR:" label beside the first.
    ''' </summary>
    Private Function FillCustInfo(ByVal rCust As C1.C1Preview.RenderTable) As C1.C1Preview.RenderTable

        Dim cBuffer As String(), rInfo As Integer, cCityProv As String, cVend As String, bDoLoop As Boolean
        ' ReDim (6) gives slots 0 to 6; slot 0 is never used, and each used slot starts as a
        ' single space that counts as blank once trimmed.
        ReDim cBuffer(6)

        For rInfo = 1 To 6 ' Clear Buffer Array
            cBuffer(rInfo) = " "
        Next

        cVend = DBFOpen.GetStrData(Me.TPOHeaderTable, "VENDOR").ToString.Trim
        cVend = SysFunc.FillInSpace(cVend.ToString, 20)

        bDoLoop = True

        Dim dSet As New DataSet

        Dim cQry As String

        cQry = "SELECT VENDOR, NAME, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE"
        ' The vendor code is trimmed and then run through FillInSpace with width 20 and PrepareStr
        ' before it goes into the query.
        cQry = cQry.ToString & " FROM VENDOR WHERE VENDOR = " & SysFunc.PrepareStr(cVend.ToString)

        ' The query is retried after each error message, and the loop ends when the fill
        ' succeeds or the user cancels.
        Do While bDoLoop

            Try
                Dim DataAdap As New VistaDB.Provider.VistaDBDataAdapter
                DataAdap.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQry.ToString, SysVar.TConn)
                DataAdap.Fill(dSet, "VENDOR")
                bDoLoop = False
                DataAdap.Dispose()

            Catch DRALEVOException As Exception
                If MsgBox(DRALEVOException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vendor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bDoLoop = False
                    ' On Cancel, an empty VENDOR table is added so the loop below finds zero rows
                    ' instead of a missing table, and the block prints only its label.
                    If Not dSet.Tables.Contains("VENDOR") Then dSet.Tables.Add("VENDOR")
                End If
            End Try

        Loop
        rInfo = 1

        For nCnt = 0 To dSet.Tables("VENDOR").Rows.Count - 1

            ' Name and first address line always take a slot; the second address line takes one
            ' only when it is not blank.
            cBuffer(rInfo) = dSet.Tables("VENDOR").Rows(nCnt).Item("NAME").ToString.Trim
            rInfo += 1

            cBuffer(rInfo) = dSet.Tables("VENDOR").Rows(nCnt).Item("ADDR1").ToString.Trim
            rInfo += 1

            If dSet.Tables("VENDOR").Rows(nCnt).Item("ADDR2").ToString.Trim.Length > 0 Then
                cBuffer(rInfo) = dSet.Tables("VENDOR").Rows(nCnt).Item("ADDR2").ToString.Trim
                rInfo += 1
            End If

            cCityProv = SysFunc.CityProv(dSet.Tables("VENDOR").Rows(nCnt).Item("CITY").ToString, dSet.Tables("VENDOR").Rows(nCnt).Item("PROVINCE").ToString, dSet.Tables("VENDOR").Rows(nCnt).Item("POSTALCODE").ToString).ToString.Trim

            ' The city line is kept only when it is longer than one character after trimming;
            ' otherwise its slot keeps the placeholder space.
            If cCityProv.ToString.Trim.Length > 1 Then
                cBuffer(rInfo) = cCityProv.ToString.Trim
            End If

        Next nCnt

        dSet.Dispose()

        rCust.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        rCust.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near
        rCust.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rCust.Cols(0).CellStyle.Padding.Right = "3mm"

        rCust.Cells(0, 0).Text = " "
        rCust.Cells(1, 0).Text = "VENDOR: "

        Dim nLine As Integer
        nLine = 1

        ' Blank slots are skipped and nLine only moves on written lines, so lines close up. For
        ' example, a blank ADDR1 moves the city line up right under the name.
        For rInfo = 1 To 6

            If cBuffer(rInfo).ToString.Trim.Length > 0 Then

                rCust.Cells(nLine, 1).Text = cBuffer(rInfo).ToString.Trim
                nLine += 1

            End If

        Next

        ' Adds one more row after the last address line, as extra space under the block.
        rCust.Cells(nLine, 0).Text = " " '< Extra Line

        rCust.Style.FontBold = True
        rCust.Style.FontSize = 10

        Return rCust

    End Function

    ''' <summary>
    ''' Builds the PO info table: labels in column 0, values in column 1 (date, tax number, copy
    ''' label) and, in column 2 from row 1 down, the payable invoice numbers linked to this PO.
    ''' </summary>
    Private Function FillPoHeadInfo(ByVal vInfo As C1.C1Preview.RenderTable) As C1.C1Preview.RenderTable

        With vInfo

            .Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
            .Cols(0).CellStyle.Padding.Right = "3mm"
            .Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            .Cols(0).Style.FontBold = True
            .Cols(1).Style.FontBold = True
            .Cols(2).Style.FontBold = True

            ' Row 0 holds only a space, so the info lines start one row down, in line with the
            ' "VENDOR:" row of the vendor block.
            .Cells(0, 1).Text = " " '< yes needed..

            .Cells(1, 0).Text = "PO Date: "

            ' With a PO date, the date is shown as, for example, "Mar 05, 2021" and the tax label
            ' is looked up for that date; a null date leaves the date cell empty and uses today's
            ' date for the label.
            If TPOHeaderTable.Get("PoDate").IsNull = False Then
                .Cells(1, 1).Text = Format(TPOHeaderTable.Get("PoDate").Value, "MMM dd, yyyy")
                .Cells(2, 0).Text = SysFunc.GetTaxText("GST", CDate(TPOHeaderTable.Get("PoDate").Value)).ToString.Trim & " #: "
            Else
                .Cells(2, 0).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " #: "
            End If

            .Cells(2, 1).Text = DBFOpen.ReturnSysValueString("GSTNO").ToString.Trim
            .Cells(3, 0).Text = "COPY FOR:  "
            ' cWhich is set by PrHead before each copy is built, so this line is what tells the
            ' copies apart.
            .Cells(3, 1).Text = cWhich.ToString.Trim

            ' PO should show PO Type and Associated Invoice(s)
            ' P.O can be linked to Multiple Invoices and has linking.


            Dim bDoLoop As Boolean
            bDoLoop = True

            Dim dSet As New DataSet
            Dim cQry As String

            ' Only POINVWO rows of type 'PAY  ' (with its trailing spaces) for this PO are read,
            ' sorted by PAYABLEINVOICE.
            cQry = "SELECT * FROM POINVWO WHERE PONUM = " & nPoNum & " AND POTYPE = 'PAY  ' ORDER BY PAYABLEINVOICE"

            Do While bDoLoop ' Checking for RDA Locks

                Try
                    Dim DataAdap As New VistaDB.Provider.VistaDBDataAdapter
                    DataAdap.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQry.ToString, SysVar.TConn)
                    DataAdap.Fill(dSet, "POINVWO")
                    bDoLoop = False
                    DataAdap.Dispose()

                Catch DRALEVOException As Exception
                    If MsgBox(DRALEVOException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "P/O Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        bDoLoop = False
                        ' As in the other queries, Cancel adds an empty table so the counting loop
                        ' below runs zero times.
                        If Not dSet.Tables.Contains("POINVWO") Then dSet.Tables.Add("POINVWO")
                    End If
                End Try

            Loop

            ' Run a DataSet Query and count the invoices.
            ' Then display InvoiceNumber(s) 
            ' It should not change the Current Line or row.

            Dim nCnt As Integer, nNumInvSelected As Long
            nNumInvSelected = 0
            nCnt = 0

            ' The first pass counts rows whose PAYABLEINVOICE is not blank, to size the array;
            ' rows with a blank number are skipped in both passes.
            For nCnt = 0 To dSet.Tables("POINVWO").Rows.Count - 1

                If dSet.Tables("POINVWO").Rows(nCnt).Item("PAYABLEINVOICE").ToString.Trim.Length > 0 Then
                    nNumInvSelected += 1
                End If

            Next

            If nNumInvSelected >= 1 Then ' There are some...

                'We need an Array of XX Size...
                Dim cInvArray(nNumInvSelected) As String
                Dim nSelect As Integer, rInfo As Integer

                ' The array has slots 0 to n, and only slots 1 to n are filled, in query order.
                For nSelect = 1 To nNumInvSelected
                    cInvArray(nSelect) = ""
                Next

                nSelect = 1

                For nCnt = 0 To dSet.Tables("POINVWO").Rows.Count - 1
                    If dSet.Tables("POINVWO").Rows(nCnt).Item("PAYABLEINVOICE").ToString.Trim.Length > 0 Then
                        cInvArray(nSelect) = dSet.Tables("POINVWO").Rows(nCnt).Item("PAYABLEINVOICE").ToString.Trim
                        nSelect += 1
                    End If

                Next

                rInfo = 0

                ' Invoice numbers go in column 2 starting at row 1; for example, two invoices fill
                ' rows 1 and 2 next to the date and tax number, and more than three run below the
                ' "COPY FOR" row.
                For nSelect = 1 To nNumInvSelected
                    rInfo += 1
                    .Cells(rInfo, 2).Text = cInvArray(nSelect).ToString.Trim
                Next

            End If

            dSet.Dispose()

            .Style.FontBold = True
            .Style.FontSize = 10

        End With

        Return vInfo

    End Function

    ''' <summary>
    ''' Fills a one-row table with the "Total:" label and nTotal as money; the left padding on both
    ''' columns spreads the label and amount apart.
    ''' </summary>
    Private Function FillTotals(ByVal rTot As C1.C1Preview.RenderTable) As C1.C1Preview.RenderTable

        rTot.Style.FontBold = True

        rTot.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        rTot.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

        rTot.CellStyle.Padding.All = "1mm"

        rTot.Cols(0).CellStyle.Padding.Left = "15mm"
        rTot.Cols(0).CellStyle.Padding.Right = "5mm"

        rTot.Cols(1).CellStyle.Padding.Left = "15mm"

        rTot.Cells(0, 0).Text = "Total: "
        ' 1234.5 prints as "$1,234.50"; if the parts query failed, nTotal is 0 and prints as
        ' "$0.00".
        rTot.Cells(0, 1).Text = Format(nTotal, "$###,###,##0.00")

        Return rTot

    End Function

    ''' <summary>
    ''' Builds the page header shared by every page of the current copy: the logo on the left, the
    ''' client name and the company address, phone and contact lines from SYSVALUE in the middle,
    ''' and fixed-width blank cells on the right.
    ''' </summary>
    Private Sub MakeHeader()

        Dim rHead As New C1.C1Preview.RenderTable(Pdoc)

        ' The table is attached to the page layout first and filled afterwards; the layout keeps
        ' the same object, so later changes still show.
        Pdoc.PageLayout.PageHeader = rHead

        rHead.Style.Borders.Bottom = C1.C1Preview.LineDef.Default
        rHead.Style.Spacing.Bottom = ".5mm"

        rHead.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rHead.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rHead.Cols(3).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto

        rHead.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rHead.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

        ' Lets the space-only cells in column 2 take up width instead of measuring as empty.
        rHead.Style.MeasureTrailingSpaces = True

        Dim cUserAppPath As String = SysFunc.ReturnUserDataPath.ToString

        Dim rImage As C1.C1Preview.RenderImage
        ' Copying into a new Bitmap and disposing the loaded image releases Logo.Bmp, so the file
        ' is not left locked. A missing logo file raises an exception that this method does not
        ' catch.
        Using fImg As System.Drawing.Image = System.Drawing.Image.FromFile(cUserAppPath.ToString & "Logo.Bmp")
            rImage = New C1.C1Preview.RenderImage With {.Image = New System.Drawing.Bitmap(fImg)}
        End Using

        rImage.Height = "2.25cm"

        rHead.RowGroups(0, 2).Header = C1.C1Preview.TableHeaderEnum.Repeat

        rHead.Cells(0, 0).RenderObject = rImage
        ' The logo spans rows 0 to 3, beside the name and the address block.
        rHead.Cells(0, 0).SpanRows = 4

        rHead.Cells(0, 1).Text = SysVar.iClientName.ToString.Trim
        rHead.Cells(0, 1).Style.TextColor = Color.Red
        rHead.Cells(0, 1).Style.FontSize = 18
        rHead.Cells(0, 1).Style.FontUnderline = True

        Dim cPhone As String = ""
        Dim cAddr As String = ""
        Dim cCityProv As String = ""
        Dim cInfo As String = ""
        Dim bDoLoop As Boolean

        bDoLoop = True

        Dim dSet As New DataSet

        Dim cQry As String

        cQry = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO FROM SYSVALUE"

        Do While bDoLoop

            Try
                Dim DataAdap As New VistaDB.Provider.VistaDBDataAdapter
                DataAdap.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQry.ToString, SysVar.TConn)
                DataAdap.Fill(dSet, "SYSVALUE")
                bDoLoop = False
                DataAdap.Dispose()

            Catch DRALEVOException As Exception
                If MsgBox(DRALEVOException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bDoLoop = False
                    If Not dSet.Tables.Contains("SYSVALUE") Then dSet.Tables.Add("SYSVALUE")
                End If
            End Try

        Loop

        ' Each SYSVALUE row replaces the address, city and phone strings, while the e-mail and
        ' website text is appended to cInfo.
        For nCnt = 0 To dSet.Tables("SYSVALUE").Rows.Count - 1

            cAddr = dSet.Tables("SYSVALUE").Rows(nCnt).Item("ADDR1").ToString.Trim

            If dSet.Tables("SYSVALUE").Rows(nCnt).Item("ADDR2").ToString.Trim.Length > 0 Then
                cAddr = cAddr & "   " & dSet.Tables("SYSVALUE").Rows(nCnt).Item("ADDR2").ToString.Trim
            End If

            cCityProv = SysFunc.CityProv(dSet.Tables("SYSVALUE").Rows(nCnt).Item("CITY").ToString, dSet.Tables("SYSVALUE").Rows(nCnt).Item("PROVINCE").ToString, "").ToString.Trim
            ' The postal code is added after the city/province text with a single space, not
            ' passed into CityProv.
            cCityProv = cCityProv & " " & dSet.Tables("SYSVALUE").Rows(nCnt).Item("POSTALCODE").ToString.Trim

            cPhone = "Telephone " & SysFunc.ReturnPhoneFormat(dSet.Tables("SYSVALUE").Rows(nCnt).Item("PHONE").ToString).ToString.Trim

            If dSet.Tables("SYSVALUE").Rows(nCnt).Item("FAX").ToString.Trim.Length > 0 Then
                ' The fax number is added to the phone line only when it is not blank.
                cPhone = cPhone & "   FAX  " & SysFunc.ReturnPhoneFormat(dSet.Tables("SYSVALUE").Rows(nCnt).Item("FAX").ToString).ToString.Trim
            End If

            If dSet.Tables("SYSVALUE").Rows(nCnt).Item("EMAIL").ToString.Trim.Length > 0 Then
                cInfo = cInfo & "E-mail Address: " & dSet.Tables("SYSVALUE").Rows(nCnt).Item("EMAIL").ToString.Trim
            End If

            If dSet.Tables("SYSVALUE").Rows(nCnt).Item("WEBSITE").ToString.Trim.Length > 0 Then
                cInfo = cInfo & "  Website: " & dSet.Tables("SYSVALUE").Rows(nCnt).Item("WEBSITE").ToString.Trim
            End If

            ' Trim removes the leading spaces left when the website is present without an e-mail
            ' address.
            cInfo = cInfo.ToString.Trim

        Next nCnt

        dSet.Dispose()

        rHead.Cells(1, 1).Style.FontSize = 8
        ' Address, city, phone and contact lines are joined with CR LF so they stack as four lines
        ' in one cell spanning rows 1 to 4.
        rHead.Cells(1, 1).Text = cAddr.ToString & Chr(13) & Chr(10) & cCityProv.ToString & Chr(13) & Chr(10) & cPhone.ToString & Chr(13) & Chr(10) & cInfo.ToString

        rHead.Cells(1, 1).SpanRows = 4
        rHead.Cells(1, 1).Style.FontItalic = True
        rHead.Cells(1, 1).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top

        ' These strings of spaces give column 2 a fixed width on the right of the header.
        rHead.Cells(1, 2).Text = "                   " ' Blank Space Needed
        rHead.Cells(2, 2).Text = "                   " ' Blank Space Needed
        rHead.Cells(3, 2).Text = "                   " ' Blank Space Needed

        rHead.Cols(2).Style.FontBold = True
        rHead.Cols(3).Style.FontBold = True

    End Sub

    ''' <summary>
    ''' Builds the page footer: five lines of terms and billing instructions spanning three columns,
    ''' two spacer rows, a signature line with "Approved by" and "Date", and the page counter in
    ''' column 2 of the last row.
    ''' </summary>
    Private Sub MakeFooter()

        Dim rFooter As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageFooter = rFooter

        rFooter.Cells(0, 0).Text = "TERMS, CONDITIONS AND BILLING INSTRUCTIONS"
        rFooter.Cells(0, 0).SpanCols = 3

        rFooter.Cells(0, 0).Style.FontSize = 10
        rFooter.Cells(0, 0).Style.FontBold = True
        rFooter.Cells(0, 0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top
        rFooter.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near
        rFooter.Cells(0, 0).CellStyle.Padding.Bottom = "2mm"

        rFooter.Cells(1, 0).Text = "- Goods delivered without a Purchase Order number will not be accepted"
        rFooter.Cells(1, 0).SpanCols = 3
        rFooter.Cells(1, 0).Style.FontSize = 9
        rFooter.Cells(1, 0).Style.FontBold = False
        rFooter.Cells(1, 0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top
        rFooter.Cells(1, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near

        rFooter.Cells(2, 0).Text = "- Substitutions or changes to a Purchase Order will not be accepted unless previously authorized."
        rFooter.Cells(2, 0).SpanCols = 3
        rFooter.Cells(2, 0).Style.FontSize = 9
        rFooter.Cells(2, 0).Style.FontBold = False
        rFooter.Cells(2, 0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top
        rFooter.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near

        rFooter.Cells(3, 0).Text = "- We reserve the right to cancel this order, without penalty, if shipment or service is not made as requested."
        rFooter.Cells(3, 0).SpanCols = 3
        rFooter.Cells(3, 0).Style.FontSize = 9
        rFooter.Cells(3, 0).Style.FontBold = False
        rFooter.Cells(3, 0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top
        rFooter.Cells(3, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near

        rFooter.Cells(4, 0).Text = "- Include Purchase Order number on all invoices."
        rFooter.Cells(4, 0).SpanCols = 3
        rFooter.Cells(4, 0).Style.FontSize = 9
        rFooter.Cells(4, 0).Style.FontBold = False
        rFooter.Cells(4, 0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top
        rFooter.Cells(4, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near

        rFooter.Cells(5, 0).Text = "- Invoices without a P.O. number will be returned."
        rFooter.Cells(5, 0).SpanCols = 3
        rFooter.Cells(5, 0).Style.FontSize = 9
        rFooter.Cells(5, 0).Style.FontBold = False
        rFooter.Cells(5, 0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top
        rFooter.Cells(5, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near

        ' The two single-space rows keep room above the signature line.
        rFooter.Cells(6, 0).Text = " "
        rFooter.Cells(7, 0).Text = " "

        rFooter.Cells(8, 0).Text = "_______________________________________________________________"
        rFooter.Cells(8, 0).SpanCols = 2
        rFooter.Cells(8, 0).Style.FontSize = 10
        rFooter.Cells(8, 0).Style.FontBold = True
        rFooter.Cells(8, 0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top
        rFooter.Cells(8, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near

        rFooter.Cells(9, 0).Text = "Approved by                                          Date"
        rFooter.Cells(9, 0).SpanCols = 2
        rFooter.Cells(9, 0).Style.FontSize = 10
        rFooter.Cells(9, 0).Style.FontBold = True
        rFooter.Cells(9, 0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Top
        rFooter.Cells(9, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near

        ' [PageNo] and [PageCount] are filled in when the document is generated, and page numbers
        ' restart at 1 for each copy.
        rFooter.Cells(9, 2).Text = "Page: [PageNo] of [PageCount]"
        rFooter.Cells(9, 2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        rFooter.Cells(9, 2).Style.FontBold = True
        rFooter.Cells(9, 2).Style.FontSize = 10

        rFooter.Style.TextColor = Color.Black

    End Sub

End Class
