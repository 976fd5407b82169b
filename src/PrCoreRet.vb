' Builds a printable part/core return request for one return number in the C1 preview document
' `Pdoc`. Load opens PARTRET and positions it on the return record. PrHead then builds one copy
' for each checked box (vendor, office, accounting): it sets `cWhich`, sets the header and footer,
' adds the body and generates, with a page break between copies. MakeBody pulls vendor, detail and
' total data into nested tables. FillPartsDetail must run before FillTotals because it sets
' `nTotalAmt`. Print, preview and e-mail each call PrHead, then show or export `Pdoc` and clear
' it, so the next action starts from an empty document.
Option Compare Text
Imports C1.C1Preview
Imports C1.C1Preview.RenderText
Imports VistaDB.DDA

Public Class PrCoreRet
    ''' <summary>
    ''' Return number passed by the caller. It is the key for the PARTRET find and the PARTRDET
    ''' query, and it is the number printed on the form and in the e-mail subject.
    ''' </summary>
    Private ReadOnly nCoreNum As Int64
    ''' <summary>
    ''' Copy label ("VENDOR", "OFFICE" or "ACCOUNTING"). PrHead sets it before each MakeBody call,
    ''' and MakeBody prints it in the FOR column.
    ''' </summary>
    Private cWhich As String
    ''' <summary>
    ''' Total of the detail lines. FillPartsDetail sets it and FillTotals reads it, so a copy's
    ''' total matches its own detail table.
    ''' </summary>
    Private nTotalAmt As Double
    ''' <summary>
    ''' Opened in Load and positioned on the return record. MakeBody, FillVendInfo, FillSigNature
    ''' and the e-mail handler read from it, and FormClosed closes it.
    ''' </summary>
    Private TPRETTable As IVistaDBTable
    ''' <summary>
    ''' Only stores the return number; the table is opened and positioned later, in Load.
    ''' </summary>
    Public Sub New(ByVal nCore As Int64)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nCoreNum = nCore

    End Sub
    ''' <summary>
    ''' Appends an empty table whose BreakBefore is Page, so whatever is added next to the body
    ''' starts on a new page.
    ''' </summary>
    Private Sub InvPageBreak()
        Dim rtInvPageBreak As RenderTable
        rtInvPageBreak = New RenderTable(Pdoc)
        With rtInvPageBreak
            .BreakBefore = BreakEnum.Page
        End With
        'Add the new page break RenderTable
        'to the end of the document.
        Pdoc.Body.Children.Add(rtInvPageBreak)
    End Sub
    ''' <summary>
    ''' Runs the three copy blocks in a fixed order: vendor, then office, then accounting. If no box
    ''' is checked, nothing is added to the body.
    ''' </summary>
    Private Sub PrHead()
        'Set page margins
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.Style.TextColor = Color.Black
        ' Stays 0 until one copy has been built, so the first copy printed never gets a leading
        ' page break. For example, with only office and accounting checked, office starts with no
        ' break, then accounting gets one.
        Dim NewPage As Long = 0
        If ChkVendor.Checked Then
            cWhich = "VENDOR"
            Call MakeHeader()
            Call MakeFooter()
            Call MakeBody()
            Pdoc.Generate()
            NewPage = 1
        End If
        If ChkOffice.Checked Then
            cWhich = "OFFICE"
            If NewPage > 0 Then
                Call InvPageBreak()
            End If
            Call MakeHeader()
            Call MakeFooter()
            Call MakeBody()
            Pdoc.Generate()
            NewPage = 2
        End If
        If ChkAccounting.Checked Then
            cWhich = "ACCOUNTING"
            If NewPage > 0 Then
                Call InvPageBreak()
            End If
            Call MakeHeader()
            Call MakeFooter()
            Call MakeBody()
            Pdoc.Generate()
        End If

    End Sub
    ''' <summary>
    ''' Releases the PARTRET table and the preview document when the form closes.
    ''' </summary>
    Private Sub PrCoreRet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        TPRETTable.Close()
        TPRETTable.Dispose()
        Pdoc.Dispose()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Turns Enter into Tab so the user moves between controls. Suppressing the key stops Enter
    ''' from also reaching the focused control.
    ''' </summary>
    Private Sub PrCoreRet_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the return table, loads the logo and sets the tooltips before any button can build a
    ''' document.
    ''' </summary>
    Private Sub PrCoreRet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'open and load variables here
        TPRETTable = DBFOpen.OpenOneFile("PARTRET")
        Call SysFunc.LoadSysLogoFile()
        ToolTip.SetToolTip(ChkVendor, "Print Vendor Copy")
        ToolTip.SetToolTip(ChkAccounting, "Print Part / Core Return copy for Accounting.")
        ToolTip.SetToolTip(ChkOffice, "Print Part / Core Return Copy for Office use")
        ToolTip.SetToolTip(BtnPrint, "Print Part / Core Return directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Part / Core Return")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Part / Core Return Screen")
        'find core record
        TPRETTable.Find("RETNUM:" & nCoreNum, "PARTRET_RETNUM", False, False)

        ' Office and accounting copies start unchecked; the vendor box keeps its designer state.
        ChkAccounting.Checked = False
        ChkOffice.Checked = False
        ChkAccounting.Checked = False
        ChkOffice.Checked = False

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' After confirmation, builds the selected copies, exports them as PDF and opens the e-mail
    ''' form with that file attached. All four buttons stay disabled until the e-mail dialog closes.
    ''' </summary>
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click
        If MsgBox("E-Mail Part / Core Return in PDF format?", MsgBoxStyle.YesNo, "E-Mail Part / Core Return") = MsgBoxResult.Yes Then
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            BtnEMail.Enabled = False

            Cursor.Current = Cursors.WaitCursor
            Dim FrmStat As FrmStatus = New FrmStatus
            FrmStat.Show("Creating PDF File.... Please wait.....")
            Call PrHead()
            Cursor.Current = Cursors.WaitCursor
            ' Writes to a fixed file name in the user data path, so each e-mail export replaces
            ' the previous file. The document is cleared right after, so later actions start
            ' empty.
            Pdoc.Export(SysFunc.ReturnUserDataPath().ToString & "PARTRET.PDF")
            Pdoc.Clear()
            Cursor.Current = Cursors.WaitCursor
            FrmStat.Dispose()
            Dim strVend As String, Email As String = ""
            ' The vendor code comes from the current PARTRET row. If it is blank, `Email` stays
            ' empty and the e-mail form opens with no address.
            strVend = DBFOpen.GetStrData(TPRETTable, "VENDOR").ToString.Trim
            If strVend.ToString.Trim.Length > 0 Then
                ' Pads the code to 20 characters before the lookup, as FillVendInfo does for its
                ' VENDOR query.
                strVend = SysFunc.FillInSpace(strVend.ToString, 20)
                Email = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", strVend.ToString, "EMAIL", "").ToString.Trim.ToLower
            End If

            Dim strSubject As String, strBody As String
            ' Str gives a positive number a leading space, for example Str(1234) is " 1234". Trim
            ' removes that space so the subject reads "Return: 1234".
            strSubject = "Re: Part / Core Return: " & Str(nCoreNum).ToString.Trim & "   Part / Core Return Attached in PDF format"
            strBody = "Re: Part / Core Return: " & Str(nCoreNum).ToString.Trim
            Dim FrmPDF As New EMail(Email.ToString, " ", " ", strSubject, "PARTRET.PDF", strBody.ToString)
            FrmPDF.ShowDialog(Me)
            FrmPDF.Dispose()

            Me.Refresh()
            Cursor.Current = Cursors.Default
            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnEMail.Enabled = True
            BtnPrint.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it is shown as a dialog, and returns OK to the
    ''' caller.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds the selected copies, shows them in a modal preview, then clears the document so the
    ''' next preview, print or e-mail does not append to it.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor

        Call PrHead()
        ' Bring the report up in the preview window
        Dim Frm As PreviewNew = New PreviewNew(Pdoc, "Print Part / Core Return Request", False)
        Frm.ShowDialog(Me)
        Frm.Dispose()
        Pdoc.Clear()
        GC.Collect()

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds the copies and passes them to PreviewNew with True as the third argument, where the
    ''' preview handler passes False. The buttons are disabled while this runs.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click


        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        Cursor.Current = Cursors.WaitCursor

        Call PrHead()
        ' Bring the print out to PRINTING NOT preview.
        'Preview.Print() puts image name not picture on Print Request
        Dim Frm As PreviewNew = New PreviewNew(Pdoc, "Print Part / Core Return Request", True)
        Frm.Show(Me)
        Frm.Dispose()
        Pdoc.Clear()
        GC.Collect()


        Me.Focus()
        Cursor.Current = Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True

    End Sub
    ''' <summary>
    ''' Assigns a new page header table to the document. Column 0 holds the logo across four rows,
    ''' column 1 holds the company name and the address block read from SYSVALUE, and the header
    ''' rows repeat on every page.
    ''' </summary>
    Private Sub MakeHeader()
        '#1A - Setup Table in Rendering System - MakeHeader()
        Dim rtHdr As RenderTable
        'define rendertable object
        rtHdr = New RenderTable(Pdoc)

        ' Assigning it as the page header makes it print at the top of every page. Each copy
        ' assigns a new table here.
        Pdoc.PageLayout.PageHeader = rtHdr

        With rtHdr
            'Set up Page Header with corporate logo and address
            .Style.Borders.Bottom = LineDef.Default
            .Style.Spacing.Bottom = ".5mm"
            .Cols(0).SizingMode = TableSizingModeEnum.Auto
            .Cols(2).SizingMode = TableSizingModeEnum.Auto
            .Cols(3).SizingMode = TableSizingModeEnum.Auto
            .Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
            .Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
            .Style.MeasureTrailingSpaces = True

            'Add corporate logo:
            Dim filepath As String = DRALEVO.SysFunc.ReturnUserDataPath().ToString()
            Dim g As New RenderImage()
            ' Logo.Bmp has to exist in the user data path when the header is built. The image is
            ' copied and the loaded file released, so the file is not kept locked.
            Using imgLogo As System.Drawing.Image = System.Drawing.Image.FromFile(filepath.ToString() & "Logo.Bmp")
                g.Image = New System.Drawing.Bitmap(imgLogo)
            End Using
            g.Height = "2.25cm"
            ' Marks rows 0 and 1 as a page header group.
            .RowGroups(0, 2).Header = TableHeaderEnum.Page
            .Cells(0, 0).RenderObject = g
            'Span logo over 4 rows.
            .Cells(0, 0).SpanRows = 4

            'Add Company Name
            .Cells(0, 1).Text = SysVar.iClientName.ToString.Trim
            .Cells(0, 1).Style.TextColor = Color.Red
            .Cells(0, 1).Style.FontSize = 18
            .Cells(0, 1).Style.FontUnderline = True

            Dim strSubCity As String = ""
            Dim strAddr1 As String = ""
            Dim strCity As String = ""
            Dim strEmail As String = ""
            Dim bGetInfo As Boolean = True
            Dim ds1 As DataSet = New DataSet
            Dim String1 As String = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE  FROM SYSVALUE"
            ' Repeats the SYSVALUE read until Fill succeeds or the user cancels, showing the error
            ' message after each failed try.
            While bGetInfo
                Try
                    Dim da1 As New VistaDB.Provider.VistaDBDataAdapter
                    da1.SelectCommand = New VistaDB.Provider.VistaDBCommand(String1.ToString, SysVar.TConn)
                    da1.Fill(ds1, "SYSVALUE")
                    bGetInfo = False
                    da1.Dispose()
                Catch exc As Exception
                    If MsgBox(exc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        bGetInfo = False
                        ' On Cancel, an empty SYSVALUE table is added so the loop below runs zero
                        ' times and the address lines print blank instead of failing.
                        If Not ds1.Tables.Contains("SYSVALUE") Then ds1.Tables.Add("SYSVALUE")
                    End If
                End Try
            End While
            ' Each SYSVALUE row overwrites the strings, so if there are several rows, the last
            ' row's values are printed.
            For X As Integer = 0 To ds1.Tables("SYSVALUE").Rows.Count - 1
                strEmail = ""
                strAddr1 = ds1.Tables("SYSVALUE").Rows(X)("ADDR1").ToString.Trim
                If ds1.Tables("SYSVALUE").Rows(X)("ADDR2").ToString.Trim.Length > 0 Then
                    strAddr1 = strAddr1 & "   " & ds1.Tables("SYSVALUE").Rows(X)("ADDR2").ToString.Trim
                End If
                ' CityProv gets an empty third argument here, and the postal code is added after
                ' with a single space.
                strCity = SysFunc.CityProv(ds1.Tables("SYSVALUE").Rows(X)("CITY").ToString, ds1.Tables("SYSVALUE").Rows(X)("PROVINCE").ToString, "").ToString.Trim
                strCity = strCity & " " & ds1.Tables("SYSVALUE").Rows(X)("POSTALCODE").ToString.Trim
                strSubCity = "Telephone " & SysFunc.ReturnPhoneFormat(ds1.Tables("SYSVALUE").Rows(X)("PHONE").ToString).ToString.Trim
                ' The FAX part is added only when a fax number exists, so the line may read just
                ' "Telephone ..." with the formatted phone number.
                If ds1.Tables("SYSVALUE").Rows(X)("FAX").ToString.Trim.Length > 0 Then
                    strSubCity = strSubCity & "   FAX  " & SysFunc.ReturnPhoneFormat(ds1.Tables("SYSVALUE").Rows(X)("FAX").ToString).ToString.Trim
                End If
                ' add e-mail address
                If ds1.Tables("SYSVALUE").Rows(X)("EMAIL").ToString.Trim.Length > 0 Then
                    strEmail = strEmail & "E-mail Address: " & ds1.Tables("SYSVALUE").Rows(X)("EMAIL").ToString.Trim
                End If
                If ds1.Tables("SYSVALUE").Rows(X)("WEBSITE").ToString.Trim.Length > 0 Then
                    strEmail = strEmail & "  Website: " & ds1.Tables("SYSVALUE").Rows(X)("WEBSITE").ToString.Trim
                End If
                strEmail = strEmail.ToString.Trim
            Next
            ds1.Dispose()

            .Cells(1, 1).Style.FontSize = 8
            ' Joins four lines (address, city, phones, e-mail/website) with CRLF into one cell.
            ' The cell spans four rows, matching the logo span.
            .Cells(1, 1).Text = strAddr1.ToString.Trim & vbCrLf & strCity.ToString.Trim & vbCrLf & strSubCity.ToString.Trim & vbCrLf & strEmail.ToString.Trim
            .Cells(1, 1).SpanRows = 4
            .Cells(1, 1).Style.FontItalic = True
            .Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center

            .Cols(2).Style.FontBold = True
            .Cols(3).Style.FontBold = True
        End With
    End Sub
    ''' <summary>
    ''' Adds four top-level tables to the body in order: the title and number block, the vendor
    ''' block, the detail lines, and a table holding the signature and totals side by side.
    ''' </summary>
    Private Sub MakeBody()
        '#2A Setup Body in render table
        '   #1B Links table to document
        '   #3B Sets Table Group Headers
        '   #4B Sets Vector Properties
        '   #5B Creates Nested Tables
        '   #6B Assigns Nested Tables to Cells and changes properties of these cells

        Dim rtBody As RenderTable
        rtBody = New RenderTable(Pdoc)
        With rtBody
            '#1B - Link table to document
            .PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.Set, 1)
            '#3B - set for repeating headers across pages when printing
            .RowGroups(0, 4).Header = TableHeaderEnum.Page
            'Set table gridline and border properties
            .Style.GridLines.All = LineDef.Default
            .Style.GridLines.Horz = LineDef.Default
            .Style.GridLines.Vert = LineDef.Default
            .Style.FontBold = True
            .CellStyle.Padding.Top = "1mm"

            .Style.FontSize = 10
            .Rows(0).Style.TextColor = Color.Black
            .Cells(0, 0).SpanCols = 4
            .Cells(0, 0).Text = "RETURN REQUEST"
            .Cells(0, 0).Style.FontSize = 16

            .Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center

            .Cells(1, 0).Text = "RETURN DATE"
            .Cells(1, 1).Text = "RETURN NUMBER"
            ' The tax label is looked up for the return date so the heading matches that date. A
            ' null date uses today's date instead.
            If TPRETTable.Get("ReturnDate").IsNull = False Then
                .Cells(1, 2).Text = SysFunc.GetTaxText("GST", CDate(TPRETTable.Get("ReturnDate").Value)).ToString.Trim & " No."
            Else
                .Cells(1, 2).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " No."
            End If

            .Cells(1, 3).Text = "FOR"

            .Cols(0).SizingMode = TableSizingModeEnum.Auto
            .Cols(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Cols(1).SizingMode = TableSizingModeEnum.Auto
            .Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
            .Cols(2).SizingMode = TableSizingModeEnum.Auto
            .Cols(2).Style.TextAlignHorz = AlignHorzEnum.Center
            .Cols(3).SizingMode = TableSizingModeEnum.Auto
            .Cols(3).Style.TextAlignHorz = AlignHorzEnum.Center

            If TPRETTable.Get("ReturnDate").IsNull = False Then
                ' Prints the month abbreviation, a two-digit day and a four-digit year. A null
                ' date leaves the cell empty.
                .Cells(2, 0).Text = Format(TPRETTable.Get("ReturnDate").Value, "MMM dd, yyyy")
            End If
            .Cells(2, 1).Text = Str(nCoreNum).ToString.Trim
            .Cells(2, 1).Style.TextColor = Color.Black
            .Cells(2, 1).Style.FontSize = 14
            ' The tax registration number comes from system values, not from the return record.
            .Cells(2, 2).Text = DBFOpen.ReturnSysValueString("GSTNO").ToString.Trim

            .Cells(2, 3).Text = cWhich.ToString.Trim
            .Rows(2).Style.FontBold = True
        End With
        '/////////////////START OF SECOND TABLE
        Dim rtSecTbl As RenderTable
        rtSecTbl = New RenderTable(Pdoc)
        With rtSecTbl
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"
            ' Marks rows 1 and 2 of the vendor table as a repeating page header.
            .RowGroups(1, 2).Header = TableHeaderEnum.Page

            .Rows(0).Style.Borders.All = LineDef.Empty ' Defaults

            .Rows(0).Style.FontBold = True

            Dim rtVendRT As RenderTable
            rtVendRT = New RenderTable(Pdoc)
            ' FillVendInfo fills the table it is given and returns that same table, so the
            ' assignment keeps the filled object.
            rtVendRT = FillVendInfo(rtVendRT)
            .Cells(1, 0).RenderObject = rtVendRT
            .Cells(1, 1).Text = " "

        End With
        '/////////////////////////////////////////////////////////////////////////////START OF THIRD TABLE
        Dim rtPartDet As RenderTable
        rtPartDet = New RenderTable(Pdoc)
        ' This call must come before FillTotals below, because it sets `nTotalAmt`.
        rtPartDet = FillPartsDetail(rtPartDet)

        With rtPartDet
            .Style.GridLines.All = LineDef.Default
            .Style.GridLines.Horz = LineDef.Default
            .Style.GridLines.Vert = LineDef.Default
        End With
        '///////////////////////////////////////////////////////////////////////////////START OF SIGNATURE

        Dim rtSign As RenderTable
        rtSign = New RenderTable(Pdoc)
        rtSign = FillSigNature(rtSign)
        '///////////////////////////////////////////////////////////////////////////TOTALS
        Dim rtTot As RenderTable, rtTotTbl As RenderTable

        ' Outer table for the last body block. Column 0 gets the signature paragraph and column 1
        ' the totals. Auto sizing on column 1 lets the totals take only the width they need.
        rtTotTbl = New RenderTable(Pdoc)
        With rtTotTbl
            .Style.Spacing.Top = "3mm"
        End With


        rtTot = New RenderTable(Pdoc)
        With rtTot
            .Style.GridLines.All = LineDef.Default
            ' FillTotals clears the borders and grid lines set just above, so the totals print
            ' without lines.
            rtTot = FillTotals(rtTot)
        End With

        'Add table to document body
        '
        rtTotTbl.Cells(0, 0).RenderObject = rtSign
        rtTotTbl.Cells(0, 1).RenderObject = rtTot
        rtTotTbl.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rtTot.Width = Unit.Auto
        rtTot.ColumnSizingMode = TableSizingModeEnum.Auto


        Pdoc.Body.Children.Add(rtBody)
        Pdoc.Body.Children.Add(rtSecTbl)
        Pdoc.Body.Children.Add(rtPartDet)
        Pdoc.Body.Children.Add(rtTotTbl)

    End Sub
    ''' <summary>
    ''' Fills the detail table: a heading row, then for each PARTRDET row of this return (ordered by
    ''' vendor, then part) one item line and an optional reason line, then blank rows up to row 16.
    ''' It also stores the sum of the TOTAL column in `nTotalAmt`.
    ''' </summary>
    Private Function FillPartsDetail(ByVal rDetail As RenderTable) As RenderTable
        ' Set basic table properties
        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 8

        ' Set up the Column Headings
        rDetail.RowGroups(0, 1).Header = TableHeaderEnum.Page
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).Text = "QTY"
        rDetail.Cells(0, 1).Text = "MFR. CODE"
        rDetail.Cells(0, 2).Text = "PART CODE"
        rDetail.Cells(0, 3).Text = "DESCRIPTION"
        rDetail.Cells(0, 4).Text = "INVOICE #"
        rDetail.Cells(0, 5).Text = "EACH"
        rDetail.Cells(0, 6).Text = "TOTAL"

        'set column widths
        rDetail.Cols(0).Width = 0.8
        rDetail.Cols(1).Width = 1.2
        rDetail.Cols(2).Width = 1.3
        rDetail.Cols(3).Width = 2.5
        rDetail.Cols(4).Width = 0.8
        rDetail.Cols(5).Width = 0.9
        rDetail.Cols(6).Width = 1.1

        'set text alignment for various columns:
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Rows(0).Style.FontBold = True
        rDetail.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(0, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(0, 2).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(0, 3).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(0, 4).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(0, 5).Style.TextAlignHorz = AlignHorzEnum.Center

        ' Reset for each copy so the totals never add up across copies.
        nTotalAmt = 0

        ' Next free row. Row 0 holds the headings, and the counter moves one row per item plus one
        ' per reason line.
        Dim iCnt As Integer = 1


        Dim nGrandTotal As Double = 0

        Dim cReason As String
        ' Set up Parts Data Table
        Dim partcatTable As IVistaDBTable = DBFOpen.OpenOneFile("PARTS")
        rDetail.Cols(3).Style.WordWrap = True

        ' Moves PARTRET back to this return's record before the details are read.
        TPRETTable.Find("RETNUM:" & nCoreNum, "PARTRET_RETNUM", False, False)
        Dim ds2 As DataSet = New DataSet

        Dim String2 As String
        Dim sDetailField As String = "RETNUM, QTY, PARTNO, PRICE, TOTAL, REFERENCE, RETURNREASON, INVOICE"
        String2 = "SELECT " & sDetailField.ToString & " FROM PARTRDET WHERE RETNUM = " & nCoreNum & " ORDER BY VENDOR, PARTNO"
        Try
            Dim da2 As New VistaDB.Provider.VistaDBDataAdapter
            da2.SelectCommand = New VistaDB.Provider.VistaDBCommand(String2.ToString, SysVar.TConn)
            da2.Fill(ds2, "PARTRDET")
            da2.Dispose()
        Catch exc As Exception
            MsgBox(exc.Message, MsgBoxStyle.Critical, "Parts Returns Database Connection - SQL Error")
            ' On a query error an empty table is added, so the loop adds no lines, only blank
            ' padding rows are printed, and the total is 0.
            If Not ds2.Tables.Contains("PARTRDET") Then ds2.Tables.Add("PARTRDET")
        End Try
        Dim strPartNo As String
        For X As Int32 = 0 To ds2.Tables("PARTRDET").Rows.Count - 1
            rDetail.Cells(iCnt, 0).Text = Format(ds2.Tables("PARTRDET").Rows(X)("QTY"), "###,###,###")
            strPartNo = ds2.Tables("PARTRDET").Rows(X)("PARTNO").ToString.Trim
            If strPartNo.ToString.Trim.Length > 0 Then
                ' The part number is padded to 20 characters and passed through PrepareStr to
                ' match the PARTS_PARTNO index key. If no part is found, the manufacturer code,
                ' part code and description cells stay empty.
                strPartNo = SysFunc.FillInSpace(strPartNo.ToString, 20)
                If partcatTable.Find("PARTNO:" & SysFunc.PrepareStr(strPartNo.ToString), "PARTS_PARTNO", False, False) = True Then
                    rDetail.Cells(iCnt, 1).Text = DBFOpen.GetStrData(partcatTable, "FactPartNo").ToString.Trim
                    rDetail.Cells(iCnt, 2).Text = DBFOpen.GetStrData(partcatTable, "PartNo").ToString.Trim
                    rDetail.Cells(iCnt, 3).Text = DBFOpen.GetStrData(partcatTable, "Descript").ToString.Trim
                End If
            End If


            ' The invoice column is filled only when the invoice value is greater than 0.
            If ds2.Tables("PARTRDET").Rows(X)("INVOICE") > 0 Then
                rDetail.Cells(iCnt, 4).Text = ds2.Tables("PARTRDET").Rows(X)("INVOICE")
            End If


            rDetail.Cells(iCnt, 5).Text = Format(ds2.Tables("PARTRDET").Rows(X)("PRICE"), "$###,###,##0.00")
            rDetail.Cells(iCnt, 6).Text = Format(ds2.Tables("PARTRDET").Rows(X)("TOTAL"), "$###,###,##0.00")
            rDetail.Rows(iCnt).Style.TextColor = Color.Black
            rDetail.Rows(iCnt).Style.FontBold = True
            ' The grand total sums the stored TOTAL values; quantity times price is never
            ' recomputed here.
            nGrandTotal = nGrandTotal + ds2.Tables("PARTRDET").Rows(X)("TOTAL")
            iCnt = iCnt + 1

            ' Builds the reason text as the reference, then the return reason after "   -  ". For
            ' example, "RMA5" and "Defective" give "RMA5   -  Defective", and either value alone
            ' is used as it is.
            cReason = ds2.Tables("PARTRDET").Rows(X)("REFERENCE").ToString.Trim
            If ds2.Tables("PARTRDET").Rows(X)("RETURNREASON").ToString.Trim.Length > 0 Then
                If cReason.ToString.Trim.Length > 0 Then
                    cReason = cReason.ToString & "   -  " & ds2.Tables("PARTRDET").Rows(X)("RETURNREASON").ToString.Trim

                Else
                    cReason = ds2.Tables("PARTRDET").Rows(X)("RETURNREASON").ToString.Trim
                End If
            End If
            If cReason.ToString.Trim.Length > 0 Then
                ' The reason line starts at column 2 and spans 5 columns, through column 6. It is
                ' not bold, which sets it apart from the item line above.
                rDetail.Cells(iCnt, 2).SpanCols = 5
                rDetail.Cells(iCnt, 2).Text = cReason.ToString.Trim
                rDetail.Rows(iCnt).Style.TextColor = Color.Black
                rDetail.Rows(iCnt).Style.FontBold = False

                iCnt = iCnt + 1
            End If


        Next
        ' Pads the table with blank rows through row 16. For example, three items with one reason
        ' leave the counter at 5, so rows 5 to 16 get a space and the table keeps a minimum
        ' height.
        If iCnt < 16 Then
            Dim X As Int32 = iCnt
            For iCnt = X To 16

                rDetail.Cells(iCnt, 1).Text = " "

            Next
        End If
        ds2.Dispose()
        partcatTable.Close()
        partcatTable.Dispose()
        ' Passes the sum to FillTotals through the shared field.
        nTotalAmt = nGrandTotal
        Return rDetail

    End Function
    ''' <summary>
    ''' Puts one paragraph into cell (0,0): a blank line, the return's Notes, a blank line, then a
    ''' signature line with "Approved by" and "Date" labels, all bold and at 150 line spacing.
    ''' </summary>
    Private Function FillSigNature(ByVal rSig As RenderTable) As RenderTable
        Dim rpFinance As New RenderParagraph(Pdoc)
        ' A child style of the paragraph, passed with each AddText call so every text run is bold.
        Dim sFont As Style = rpFinance.Style.Children.Add
        sFont.FontBold = True


        rpFinance.Content.AddText(" " & vbCrLf, sFont)
        rpFinance.Content.AddText(DBFOpen.GetStrData(TPRETTable, "Notes").ToString.Trim & vbCrLf & _
                        vbCrLf, sFont)

        rpFinance.Content.AddText("_______________________________________________________________" & vbCrLf, sFont)
        rpFinance.Content.AddText("Approved by                                                   Date" & vbCrLf, sFont)
        rSig.Cells(0, 0).RenderObject = rpFinance
        rSig.Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center
        rSig.Cells(0, 0).Style.LineSpacing = 150

        Return rSig

    End Function
    ''' <summary>
    ''' Collects up to six vendor lines in `strV(1)` to `strV(6)`, leaving index 0 unused: name,
    ''' ADDR1, ADDR2 if present, then the city line. The lines are filled one after another, so a
    ''' missing ADDR2 moves the city line up one slot, and unused slots stay empty.
    ''' </summary>
    Private Function FillVendInfo(ByVal rVend As RenderTable) As RenderTable
        Dim strV(6) As String, strSubCity As String, X As Int32
        For X = 1 To 6
            strV(X) = ""
        Next
        Dim strValue As String
        strValue = DBFOpen.GetStrData(TPRETTable, "VENDOR").ToString.Trim
        If strValue.ToString.Trim.Length > 0 Then
            Dim ds1 As DataSet = New DataSet

            ' The vendor code is padded to 20 characters and passed as the @VENDOR parameter,
            ' matching how the e-mail handler looks up the same vendor.
            strValue = SysFunc.FillInSpace(strValue.ToString, 20)
            Dim String1 As String
            Dim sVendor As String
            sVendor = "VENDOR, NAME, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE"
            String1 = "SELECT " & sVendor.ToString & " FROM VENDOR WHERE VENDOR = @VENDOR"
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(String1.ToString, SysVar.TConn)
                da.SelectCommand.Parameters.AddWithValue("@VENDOR", strValue.ToString)
                da.Fill(ds1, "VENDOR")
                da.Dispose()
            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Critical, "Vendor Database Connection - SQL Error")
                ' On a query error an empty VENDOR table is added, so only the "VENDOR:" label
                ' prints and the address lines stay blank.
                If Not ds1.Tables.Contains("VENDOR") Then ds1.Tables.Add("VENDOR")
            End Try
            For Y As Integer = 0 To ds1.Tables("VENDOR").Rows.Count - 1
                ' `X` restarts at 1 for each vendor row, so if there are several rows, the last
                ' one's values are printed.
                X = 1
                strV(X) = ds1.Tables("VENDOR").Rows(Y)("NAME").ToString.Trim
                X = X + 1
                strV(X) = ds1.Tables("VENDOR").Rows(Y)("ADDR1").ToString.Trim
                X = X + 1
                If ds1.Tables("VENDOR").Rows(Y)("ADDR2").ToString.Trim.Length > 0 Then
                    strV(X) = ds1.Tables("VENDOR").Rows(Y)("ADDR2").ToString.Trim
                    X = X + 1
                End If
                strSubCity = SysFunc.CityProv(ds1.Tables("VENDOR").Rows(Y)("CITY").ToString, _
                                              ds1.Tables("VENDOR").Rows(Y)("PROVINCE").ToString, _
                                              ds1.Tables("VENDOR").Rows(Y)("POSTALCODE").ToString)
                ' A city line of one character or less is treated as empty and not stored.
                If strSubCity.ToString.Trim.Length > 1 Then
                    strV(X) = strSubCity.ToString
                End If

            Next
            ds1.Dispose()


        End If
        rVend.Cells(0, 0).Text = " "
        rVend.Cells(1, 0).Text = "VENDOR: "


        rVend.Cols(0).CellStyle.Padding.Right = "5mm"

        rVend.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rVend.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Left

        ' Joins all six slots with CRLF. Empty slots still add line breaks, so the cell always has
        ' six lines.
        rVend.Cells(1, 1).Text = strV(1).ToString & vbCrLf & strV(2).ToString & vbCrLf & strV(3).ToString & vbCrLf & strV(4).ToString & vbCrLf & strV(5).ToString & vbCrLf & strV(6).ToString
        rVend.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Bottom
        rVend.Style.FontBold = True
        Return rVend

    End Function
    ''' <summary>
    ''' Writes "Total:" and `nTotalAmt` formatted as currency. It relies on FillPartsDetail having
    ''' run for the same copy, and it removes all borders and grid lines from the table it is given.
    ''' </summary>
    Private Function FillTotals(ByVal rTot As RenderTable) As RenderTable
        rTot.Style.FontBold = True
        rTot.Style.Borders.All = LineDef.Empty
        rTot.Style.GridLines.All = LineDef.Empty

        rTot.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rTot.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
        rTot.CellStyle.Padding.All = ".5mm"

        rTot.Cols(0).CellStyle.Padding.Left = "15mm"
        rTot.Cols(0).CellStyle.Padding.Right = "5mm"
        rTot.Cols(1).CellStyle.Padding.Left = "15mm"

        rTot.Cells(0, 0).Text = "Total: "
        rTot.Cells(0, 1).Text = Format(nTotalAmt, "$###,###,##0.00")
        Return rTot

    End Function
    ''' <summary>
    ''' Sets a one-cell page footer. The [PageNo] and [PageCount] tags are filled in by the
    ''' rendering library as pages are generated, and MakeBody resets the numbering for each copy.
    ''' </summary>
    Private Sub MakeFooter()
        '#56 - Defines a Footer in Report
        'Example # 6: Footer / SubFooter
        Dim rFooter As RenderTable

        rFooter = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageFooter = rFooter
        'Shows current page number / total pages
        rFooter.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rFooter.Cells(0, 0).Text = "Page: [PageNo] of [PageCount]"
        rFooter.Cells(0, 0).Style.FontBold = True
        rFooter.Cells(0, 0).Style.FontSize = 10

    End Sub

End Class
