' Builds a landscape printable list of every part flagged as a core part, with a page header, one
' row per part and a closing totals row. Preview and Print both follow the same sequence: disable
' the buttons, fill the shared Pdoc through PrintPartList, call Generate, pass the document to a
' PreviewNew window, then Clear Pdoc so the next run starts empty. PrintPartList must run before
' Generate, and Clear must come after the window has used the document. Three check boxes act as
' one sort choice that decides the ORDER BY clause of the query. Pdoc lives as long as the form
' and is disposed only when the form closes.
Imports VistaDB.Provider
Imports C1.C1Preview

Public Class PrCoreList
    ''' <summary>
    ''' Pdoc is reused by every preview and print run, so it is disposed only here, when the form is
    ''' closing, and not after each report.
    ''' </summary>
    Private Sub PrCoreList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '----------------------------------------------------------------------------------------------
        'force collection of any remaining variables, collections, etc...from memory
        '----------------------------------------------------------------------------------------------
        Pdoc.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' SuppressKeyPress keeps the Enter key from reaching the control that has focus, so Enter only
    ''' moves focus forward.
    ''' </summary>
    Private Sub PrCoreList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        '----------------------------------------------------------------------------------------------------------
        'check if ENTER key pressed and move to next control and enter key is ignored
        '----------------------------------------------------------------------------------------------------------
        If e.KeyCode = Keys.Enter Then
            ' SendKeys.Send queues a Tab keystroke, which moves focus to the next control in tab
            ' order.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrCoreList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'set screen tooltips
        '-----------------------------------------------------------------------------------
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Parts Core Inventory List")
        ToolTip.SetToolTip(BtnPrint, "Print Parts Inventory Core List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Parts Core Inventory List")
        ToolTip.SetToolTip(ChkPartCode, "Check - To Sort Report by Inventory Parts Code")
        ToolTip.SetToolTip(ChkFact, "Check - To Sort Report by Manufacturer Part #")
        ToolTip.SetToolTip(ChkBarcode, "Check - To Sort Report by Barcode Number")
        '-----------------------------------------------------------------------------------
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was shown modally and returns OK to the
        ' caller.
        Dialogresult = Windows.Forms.Dialogresult.OK
    End Sub

    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        ' The buttons stay disabled while the report is built so a second click cannot start
        ' another run on the same Pdoc.
        Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        ' PrintPartList only adds tables to Pdoc; Generate then lays out the pages so the page
        ' number tags in the header get their values.
        PrintPartList()
        Pdoc.Generate()

        ' This differs from the print path only in its last argument, False here and True there.
        Dim frm As PreviewNew = New PreviewNew(Pdoc, "Parts Core Inventory List", False)
        ' ShowDialog blocks until the window closes, so Pdoc is cleared only after the user has
        ' finished viewing it.
        frm.ShowDialog(Me)
        frm.Dispose()

        'clear the Pdoc to release the memory
        Pdoc.Clear()
        GC.Collect()
        '-----------------------------------------------------------------------------
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        '----------------------------------------------------------------------------------------------
        Cursor.Current = Cursors.WaitCursor
        PrintPartList()
        Pdoc.Generate()

        Dim frm As PreviewNew = New PreviewNew(Pdoc, "Parts Core Inventory List", True)
        ' Show returns at once, unlike ShowDialog in the preview path, so the lines that follow
        ' run immediately.
        frm.Show(Me)
        frm.Dispose()

        'clear the Pdoc to release the memory
        Pdoc.Clear()
        GC.Collect()
        ' Gives focus back to this form after the other window has been opened.
        Focus()
        '-----------------------------------------------------------------------------
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Checking one sort box clears the other two. Clearing a box does nothing, so all three can be
    ''' unchecked, and then the query has no ORDER BY. Setting the other boxes to False also raises
    ''' their handlers, but their If test is False, so the calls do not loop.
    ''' </summary>
    Private Sub ChkPartCode_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPartCode.CheckedChanged
        If ChkPartCode.Checked Then
            ChkFact.Checked = False
            ChkBarcode.Checked = False
        End If
    End Sub

    Private Sub ChkFact_CheckedChanged(sender As Object, e As EventArgs) Handles ChkFact.CheckedChanged
        If ChkFact.Checked Then
            ChkPartCode.Checked = False
            ChkBarcode.Checked = False
        End If
    End Sub

    Private Sub ChkBarcode_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBarcode.CheckedChanged
        If ChkBarcode.Checked Then
            ChkFact.Checked = False
            ChkPartCode.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Builds two tables on Pdoc. The first becomes the page header. The second holds the column
    ''' headings, detail rows and totals, and is added to the body. It does not call Generate; the
    ''' callers do that.
    ''' </summary>
    Private Sub PrintPartList()
        '--------------------------------------------------------------------
        'Parts Core Inventory list report
        '--------------------------------------------------------------------
        '----------------------------------------------------------------------
        'This report lists parts that have been marked as parts that have core 
        'price and quantity. Report includes parts are in stock and those 
        'that may be out of stock. Use only the Parts Database.
        '----------------------------------------------------------------------
        'Report fields:

        '•	Part - Parts code
        '•	Description – Parts description field
        '•	Part Vendor – Part vendor (use supplier vendor for M&RS parts).
        '•	Manufacturer Part # – Manufacturer’s part number (facturedpartno field).
        '•	Core Price – Core price field.
        '•	Qty. In Stock – The quantity of parts we have in stock available.
        '•	Core Total – Calculated total value, Quantity times Core Price.

        'Report Options:
        'where stmt: is core = True.

        Dim nRow As Integer ' use as row counter
        ' PartCnt is increased once per fetched row and TotalValue adds each row's extended core
        ' value; both feed the totals row.
        Dim PartCnt As Long  'to count the number of parts on the report
        Dim TotalValue As Double      'to compute total value of all parts

        Dim rt As RenderTable
        ' Both tables are created for Pdoc. The header table rt is attached as the page header,
        ' and rt2 is added to the body at the end.
        rt = New RenderTable(Pdoc)
        Dim rt2 As RenderTable
        rt2 = New RenderTable(Pdoc)

        'page setup
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = New Unit(".3in")
        Pdoc.PageLayout.PageSettings.TopMargin = New Unit(".3in")
        Pdoc.PageLayout.PageSettings.RightMargin = New Unit(".3in")
        Pdoc.PageLayout.PageSettings.LeftMargin = New Unit(".3in")
        Pdoc.Style.FontName = "Times New Roman"

        'setup headers for report
        '------------------------------------------------------------------------------------------------
        Pdoc.PageLayout.PageHeader = rt
        ' The header table uses three auto-sized columns: date on the left, title in the centre
        ' and page count on the right. Row 0 spans all three columns for the client name.
        rt.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rt.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rt.Cols(2).SizingMode = TableSizingModeEnum.Auto

        rt.Style.Spacing.Bottom = New Unit("2mm")

        rt.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center

        rt.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        rt.Cells(0, 0).SpanCols = 3
        rt.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rt.Cells(0, 0).Style.FontSize = 12
        rt.Cells(0, 0).Style.FontBold = True
        rt.Cells(0, 0).Style.FontUnderline = True

        rt.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rt.Cells(1, 0).Style.FontSize = 10
        rt.Cells(1, 0).Style.FontBold = True
        rt.Cells(1, 1).Text = "PARTS CORE INVENTORY LIST"
        rt.Cells(1, 1).Style.FontSize = 10
        rt.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the print library fills in for each page when the
        ' document is generated.
        rt.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rt.Cells(1, 2).Style.FontSize = 10
        rt.Cells(1, 2).Style.FontBold = True


        '------------------------------------------------------------------------------------------------
        'set properties for table
        '------------------------------------------------------------------------------------------------
        rt2.RowGroups(0, 1).PageHeader = True

        ' Row 0 is the column heading row, and the row group set above marks it to repeat at the
        ' top of every page.
        rt2.Cells(0, 0).Text = "Part Code"
        rt2.Cells(0, 1).Text = "Description"
        rt2.Cells(0, 2).Text = "Vendor"
        rt2.Cells(0, 3).Text = "Manufacturer Part #"
        rt2.Cells(0, 4).Text = "Price"
        rt2.Cells(0, 5).Text = "Qty. In Stock"
        rt2.Cells(0, 6).Text = "Total Value"


        rt2.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)

        'set columns width
        rt2.Cols(0).Width = 1.7
        rt2.Cols(1).Width = 3.0
        rt2.Cols(2).Width = 1.4
        rt2.Cols(3).Width = 1.5
        rt2.Cols(4).Width = 1.0
        rt2.Cols(5).Width = 1.0
        rt2.Cols(6).Width = 1.0


        'set row to header of report
        rt2.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rt2.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rt2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        '------------------------------------------------------------------------------------------------
        nRow = 1
        ' Detail rows start at 1 because row 0 holds the column headings.
        PartCnt = 0
        TotalValue = 0

        LblMsg.Visible = True
        LblMsg.Text = "Processing Core Inventory..."
        LblMsg.Refresh()

        '-----------------------------------
        'initialized coreextprice 
        Dim coreextprice As Double

        'initialize dataset
        Dim Ds As New DataSet
        'set search criteria
        '----------------------------------------------------------------------------------------------------------------------------
        Dim SStmt As String = "PARTNO, DESCRIPT, VENDOR, FACTPARTNO, COREPRICE, COREQTYIN, COREQTY, COREPART, BARCODE"
        ' Only rows with COREPART True are fetched, whether or not they are in stock.
        Dim WStmt As String = "SELECT " & SStmt.ToString() & " FROM PARTS WHERE COREPART = True"

        'sort order on report
        '-------------------------------------
        If ChkBarcode.Checked Then
            ' The check box handlers leave at most one box checked, so at most one ORDER BY clause
            ' is appended.
            WStmt = WStmt.ToString + " ORDER BY BARCODE"
        End If
        If ChkPartCode.Checked Then
            WStmt = WStmt.ToString + " ORDER BY PARTNO"
        End If
        If ChkFact.Checked Then
            WStmt = WStmt.ToString + " ORDER BY FACTPARTNO"
        End If

        Try
            Dim Dataadapter As New VistaDBDataAdapter
            ' The adapter runs the query on the shared SysVar.TConn connection and fills a table
            ' named PARTS in Ds.
            Dataadapter.SelectCommand = New VistaDBCommand(WStmt.ToString, SysVar.TConn)
            Dataadapter.Fill(Ds, "PARTS")
            Dataadapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
            ' If the query fails, an empty PARTS table is added so the loop below runs zero times.
            ' The report then still shows its headings and a totals row of zero.
            If Not Ds.Tables.Contains("PARTS") Then Ds.Tables.Add("PARTS")
        End Try

        For j As Integer = 0 To Ds.Tables("PARTS").Rows.Count - 1
            PartCnt += 1
            ' The label is refreshed for each part so the status text repaints while the loop
            ' keeps the form busy.
            LblMsg.Text = "Processing Part #: " & Ds.Tables("PARTS").Rows(j).Item("PARTNO").ToString.Trim
            LblMsg.Refresh()

            'set values on table for specific part
            rt2.Cells(nRow, 0).Text = Ds.Tables("PARTS").Rows(j).Item("PARTNO").ToString.Trim
            rt2.Cells(nRow, 1).Text = Ds.Tables("PARTS").Rows(j).Item("DESCRIPT").ToString.Trim
            rt2.Cells(nRow, 2).Text = Ds.Tables("PARTS").Rows(j).Item("VENDOR").ToString.Trim
            rt2.Cells(nRow, 3).Text = Ds.Tables("PARTS").Rows(j).Item("FACTPARTNO").ToString.Trim
            ' The price gets a dollar sign and two decimals, for example 12.5 becomes "$12.50".
            ' The quantity in the next column comes from COREQTY.
            rt2.Cells(nRow, 4).Text = Format(Ds.Tables("PARTS").Rows(j).Item("COREPRICE"), "$###,###,##0.00")
            rt2.Cells(nRow, 5).Text = Format(Ds.Tables("PARTS").Rows(j).Item("COREQTY"), "###,###,##0")

            ' Extended core value is price times quantity, for example 12.50 × 4 = 50.00. In this
            ' column it is shown without a dollar sign.
            coreextprice = Ds.Tables("PARTS").Rows(j).Item("COREPRICE") * Ds.Tables("PARTS").Rows(j).Item("COREQTY")
            rt2.Cells(nRow, 6).Text = Format(coreextprice, "###,###,##0.00")

            rt2.Cells(nRow, 4).Style.TextAlignHorz = AlignHorzEnum.Right
            rt2.Cells(nRow, 5).Style.TextAlignHorz = AlignHorzEnum.Right
            rt2.Cells(nRow, 6).Style.TextAlignHorz = AlignHorzEnum.Right

            ' Detail rows use a 9-point regular font, while the heading row uses 8-point bold.
            rt2.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)

            'sum partvalue to compute total value of parts in stock
            TotalValue += coreextprice
            ' nRow always points to the next free row, so after the loop it is the first row after
            ' the details.
            nRow += 1
        Next j

        'total lines
        '------------------------------------------------------------------------------------------
        rt2.Cells(nRow, 0).SpanCols = 7
        ' After the details comes a blank shaded row spanning all seven columns, then the totals
        ' row. For example, with three parts, rows 1 to 3 hold details, row 4 is the separator and
        ' row 5 holds the totals.
        rt2.Rows(nRow).Style.BackColor = Color.FromArgb(225, 225, 225)
        nRow += 1
        rt2.Cells(nRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rt2.Cells(nRow, 0).Text = " TOTAL:"
        ' PartCnt equals the number of fetched rows, so this is also the number of detail rows.
        rt2.Cells(nRow, 1).Text = "Total Core Inventory Items: " & Format(PartCnt, "###,###,##0")
        ' The grand total shows a dollar sign, unlike the per-row values in the same column.
        rt2.Cells(nRow, 6).Text = Format(TotalValue, "$###,###,##0.00")
        rt2.Cells(nRow, 6).Style.TextAlignHorz = AlignHorzEnum.Right

        'set table line and font
        '-------------------------------------------------------------------------------------------------------------------------------------
        rt2.CellStyle.FontSize = 9
        ' These styles are set on the whole table after it has been filled, so they apply to every
        ' row, the totals included.
        rt2.CellStyle.Padding.All = New Unit("1mm")
        rt2.Style.Borders.All = New LineDef(New Unit("1pt"), Color.Black)
        rt2.Style.GridLines.All = New LineDef(New Unit("1pt"), Color.Black)
        rt2.Style.GridLines.Horz = New LineDef(New Unit("1pt"), Color.Black)
        rt2.Style.GridLines.Vert = New LineDef(New Unit("1pt"), Color.Black)

        Pdoc.Body.Children.Add(rt2)
        ' The cell texts were already copied into rt2, so the dataset can be disposed before the
        ' document is generated.
        Ds.Dispose()

        ' The status label is hidden once the tables are built, whether or not any parts were
        ' found.
        LblMsg.Visible = False

    End Sub


End Class
