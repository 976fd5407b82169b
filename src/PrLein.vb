' Builds and shows a landscape report of lien records from the TROWN table, either for every
' customer or for the single customer code typed into the form. Preview and Print both call
' PrintLeinList to fill the shared Pdoc document, then Generate it, hand it to PreviewNew, and
' Clear it afterwards, so each run starts from an empty document. The customer code can be picked
' through the LookCust dialog (F5 or double-click) and is checked against CUSTOMER when the box is
' left. With Option Compare Text, string "=" comparisons in this file ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports C1.C1Preview
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider
Public Class PrLein

    ''' <summary>
    ''' The lookup dialog passes its selection back through the shared SysVar.iStrData, which is
    ''' read into the text box only when the dialog returns OK.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        Dim LookC As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If LookC.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        ' Forms shown with ShowDialog are not disposed when they close, so the dialog is disposed
        ' here.
        LookC.Dispose()
    End Sub

    Private Sub PrLein_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus to the next control as Tab would; SuppressKeyPress keeps the
    ''' Enter key from reaching the focused control.
    ''' </summary>
    Private Sub PrLein_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrLein_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Lien Holders List")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Lien Holders List directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Print Lien Holders List")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        ' Clear the Customer Code
        TxtCust_Code.Clear()
        ' Upper-case entry keeps typed codes in the same case as the codes passed to the database
        ' lookups.
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        ' Set Default Cursor
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult on a form shown modally closes it.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The buttons stay disabled while the report is built so a second click cannot start another
    ''' build on the same Pdoc. Pdoc.Clear after the preview matters: PrintLeinList adds a new table
    ''' to Pdoc.Body each time, so without it a second run would append to the first.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        Call PrintLeinList()
        Pdoc.Generate()
        ' Display the Report
        Dim objPreview As New PreviewNew(Pdoc, "Print Lein Holders List", False)
        objPreview.ShowDialog(Me)
        objPreview.Dispose()
        Pdoc.Clear()
        GC.Collect()
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        Call PrintLeinList()
        Pdoc.Generate()
        ' The True flag here and the False flag in the Preview handler are the only difference
        ' between printing and previewing.
        Dim objPreview As New PreviewNew(Pdoc, "Print Lein Holders List", True)
        objPreview.Show(Me)
        objPreview.Dispose()
        Pdoc.Clear()
        GC.Collect()
        ' Focus the Screen
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        Call LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' An empty code is accepted and means all customers. A code not on file shows a message,
    ''' clears the box and sets e.Cancel, which keeps focus in the box.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim CustCode As String
        Dim CustName As String
        CustCode = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If CustCode.ToString.Trim.Length > 0 Then
            ' The code goes through SysFunc.FillInSpace with width 20 before lookup, the same form
            ' PrintLeinList uses for CUST_ID values.
            CustCode = SysFunc.FillInSpace(CustCode.ToString, 20)
            CustName = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", CustCode.ToString, "COMPANY", "").ToString.Trim
            If CustName.ToString.Trim.Length > 0 Then
                LblCustName.Text = CustName.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub PrintLeinList()
        '************************************************************************************************
        ' SET UP THE PRINT REPORT FORMATS
        '************************************************************************************************
        Dim RowCnt As Integer
        Dim LeinId As Int64
        Dim OutStr As String
        Dim CustCode As String
        CustCode = TxtCust_Code.Text.ToString.Trim
        ' Only codes of 1 to 19 characters are passed through FillInSpace (for example "ABC" with
        ' width 20); a code of 20 or more characters is used as typed.
        If CustCode.ToString.Length > 0 AndAlso CustCode.ToString.Length < 20 Then
            CustCode = SysFunc.FillInSpace(CustCode.ToString, 20)
        End If
        Dim RepTable As New RenderTable(Pdoc)
        Dim RepDataTable As New RenderTable(Pdoc)
        ' Report Header Row
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' Assigning the table as PageHeader repeats the client name, date, title and page numbers
        ' on every page.
        Pdoc.PageLayout.PageHeader = RepTable
        RepTable.Cols(0).SizingMode = TableSizingModeEnum.Auto
        RepTable.Cols(1).SizingMode = TableSizingModeEnum.Auto
        RepTable.Cols(2).SizingMode = TableSizingModeEnum.Auto
        ' GLOBAL OPTIONS FOR ALL CELLS
        RepTable.Style.Spacing.Bottom = "2mm"
        ' OPTIONS FOR THE COLUMNS
        RepTable.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        RepTable.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        RepTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Line 1 - Header Data
        RepTable.Cells(0, 0).SpanCols = 3
        RepTable.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RepTable.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        RepTable.Cells(0, 0).Style.FontSize = 12
        RepTable.Cells(0, 0).Style.FontBold = True
        RepTable.Cells(0, 0).Style.FontUnderline = True
        ' Line 2 - Header Filter and Title
        RepTable.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        RepTable.Cells(1, 0).Style.FontSize = 10
        RepTable.Cells(1, 0).Style.FontBold = True
        RepTable.Cells(1, 1).Text = "Lien Holders List"
        RepTable.Cells(1, 1).Style.FontSize = 10
        RepTable.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are C1Preview tags that are replaced with real values when the
        ' document is generated.
        RepTable.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RepTable.Cells(1, 2).Style.FontSize = 10
        RepTable.Cells(1, 2).Style.FontBold = True
        '************************************************************************************************
        ' LINK THE REPORT TABLE
        '************************************************************************************************
        RepDataTable.RowGroups(0, 1).PageHeader = True
        ' ADD THE HEADER
        RepDataTable.Cells(0, 0).Text = "FROM LEIN DATE"
        RepDataTable.Cells(0, 1).Text = "TO LEIN DATE"
        RepDataTable.Cells(0, 2).Text = "UNIT #"
        RepDataTable.Cells(0, 3).Text = "PLATE #"
        RepDataTable.Cells(0, 4).Text = "VIN"
        RepDataTable.Cells(0, 5).Text = "AMOUNT"
        RepDataTable.Cells(0, 6).Text = "LEIN HOLDER"
        RepDataTable.Cells(0, 7).Text = "CONTACT"
        RepDataTable.Cells(0, 8).Text = "PHONE # / Invoice #"
        'Set Column Sizes
        RepDataTable.Cols(0).Width = 0.9
        RepDataTable.Cols(1).Width = 0.9
        RepDataTable.Cols(2).Width = 0.8
        RepDataTable.Cols(3).Width = 0.8
        RepDataTable.Cols(4).Width = 1.6
        RepDataTable.Cols(5).Width = 1.0
        RepDataTable.Cols(6).Width = 2.4
        RepDataTable.Cols(7).Width = 1.4
        RepDataTable.Cols(8).Width = 1.2
        ' SET COLUMN FORMATTING
        RepDataTable.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        RepDataTable.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        RepDataTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        RepDataTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        ' SET COLUMN FORMATTING
        RepDataTable.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        '************************************************************************************************
        ' COLLECT AND PRINT THE DATA
        '************************************************************************************************
        RowCnt = 1
        LblMsg.Visible = True
        LblMsg.Text = "Processing Lien Holders List..."
        LblMsg.Refresh()
        Dim CustData As New DataSet
        ' The parameter is added only when a customer filter exists. Ordering by CUST_ID, FROMDATE
        ' keeps each customer's liens together, and the heading break in the loop depends on that.
        Dim LeinCheck As String = "SELECT * FROM TROWN"
        If CustCode.ToString.Trim.Length > 0 Then
            LeinCheck = LeinCheck.ToString & " WHERE CUST_ID = @CustId"
        End If
        LeinCheck = LeinCheck.ToString & " ORDER BY CUST_ID, FROMDATE"
        Try
            Dim Cmd As New VistaDBDataAdapter
            Cmd.SelectCommand = New VistaDBCommand(LeinCheck.ToString, SysVar.TConn)
            If CustCode.ToString.Trim.Length > 0 Then
                Cmd.SelectCommand.Parameters.AddWithValue("@CustId", CustCode.ToString)
            End If
            Cmd.Fill(CustData, "TROWN")
            Cmd.Dispose()
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "LIen HolderS Database Connection - SQL Error")
            ' After a failed query an empty TROWN table is added, so the loop runs zero times and
            ' the report still renders with headings only.
            If Not CustData.Tables.Contains("TROWN") Then CustData.Tables.Add("TROWN")
        End Try
        Dim CustId As String = ""
        Dim CustName As String
        For CNT = 0 To CustData.Tables("TROWN").Rows.Count - 1
            '**************************************
            If Not CustId.ToString.Trim.ToUpper = CustData.Tables("TROWN").Rows(CNT)("CUST_ID").ToString.Trim Then
                CustId = CustData.Tables("TROWN").Rows(CNT)("CUST_ID").ToString.Trim
                LblMsg.Text = "Processing Customer: " & CustId.ToString.Trim : LblMsg.Refresh()
                RepDataTable.Cells(RowCnt, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                RepDataTable.Rows(RowCnt).Style.BackColor = Color.FromArgb(225, 225, 225)
                RepDataTable.Cells(RowCnt, 0).SpanCols = 9
                CustId = SysFunc.FillInSpace(CustId.ToString, 20)
                ' The heading reads the company name, two spaces, then the trimmed code, for
                ' example "ACME LTD  ABC".
                CustName = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", CustId.ToString, "COMPANY", "").ToString.Trim & "  " & CustId.ToString.Trim
                RepDataTable.Cells(RowCnt, 0).Text = CustName.ToString
                RowCnt = RowCnt + 1
            End If
            '**************************************
            LeinId = CustData.Tables("TROWN").Rows(CNT)("TRUCKID")
            Dim LeinData As New DataSet
            ' Get Truck Data
            Try
                Dim Cmd As New VistaDBDataAdapter : Cmd.SelectCommand = New VistaDBCommand("SELECT * FROM TRUCK WHERE TRUCKID = " & LeinId, SysVar.TConn)
                Cmd.Fill(LeinData, "TRUCK")
                Cmd.Dispose()
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
                If Not LeinData.Tables.Contains("TRUCK") Then LeinData.Tables.Add("TRUCK")
            End Try
            ' One detail row is written for each truck row returned. If no truck matches, the lien
            ' and its invoices do not appear in the report.
            For CNT1 = 0 To LeinData.Tables("TRUCK").Rows.Count - 1
                ' Load the Table Data
                If Not IsDBNull(CustData.Tables("TROWN").Rows(CNT)("FROMDATE")) Then
                    RepDataTable.Cells(RowCnt, 0).Text = Format(CustData.Tables("TROWN").Rows(CNT)("FROMDATE"), "MMM dd, yyyy")
                End If
                If Not IsDBNull(CustData.Tables("TROWN").Rows(CNT)("TODATE")) Then
                    RepDataTable.Cells(RowCnt, 1).Text = Format(CustData.Tables("TROWN").Rows(CNT)("TODATE"), "MMM dd, yyyy")
                End If
                RepDataTable.Cells(RowCnt, 2).Text = LeinData.Tables("TRUCK").Rows(CNT1)("UNITNO").ToString.Trim
                RepDataTable.Cells(RowCnt, 3).Text = LeinData.Tables("TRUCK").Rows(CNT1)("PLATENO").ToString.Trim
                RepDataTable.Cells(RowCnt, 4).Text = LeinData.Tables("TRUCK").Rows(CNT1)("VEH_ID").ToString.Trim
                ' With this pattern an amount of 1234.5 prints as "$1,234.50".
                RepDataTable.Cells(RowCnt, 5).Text = Format(CustData.Tables("TROWN").Rows(CNT)("AMOUNT"), "$###,###,##0.00")
                RepDataTable.Cells(RowCnt, 6).Text = CustData.Tables("TROWN").Rows(CNT)("COMPANY").ToString.Trim
                RepDataTable.Cells(RowCnt, 7).Text = CustData.Tables("TROWN").Rows(CNT)("CONTACT").ToString.Trim
                RepDataTable.Cells(RowCnt, 8).Text = (SysFunc.ReturnPhoneFormat(CustData.Tables("TROWN").Rows(CNT)("PHONE").ToString)).ToString.Trim
                RepDataTable.Rows(RowCnt).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                RowCnt = RowCnt + 1
                ' Check Invoice
                LeinId = CustData.Tables("TROWN").Rows(CNT)("TROWNID")
                SysVar.TInvoiceTable.ActiveIndex = "INVOICE_LEINID"
                ' FIND Invoice #
                OutStr = "LEINID:" & LeinId
                ' Find positions the table on the first record for key "LEINID:" plus the id. The
                ' loop then writes each following record whose LeinId still matches, one invoice
                ' number per row in column 8 in regular type, stopping at a different id or the
                ' end of the table.
                If SysVar.TInvoiceTable.Find(OutStr.ToString, "INVOICE_LEINID",
                                   False, False) = True Then
                    Do Until LeinId <> DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "LeinId") Or SysVar.TInvoiceTable.EndOfTable = True
                        RepDataTable.Cells(RowCnt, 8).Text = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice")
                        RepDataTable.Rows(RowCnt).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                        RowCnt = RowCnt + 1
                        SysVar.TInvoiceTable.Next()
                    Loop
                End If
            Next
            LeinData.Dispose()
        Next
        ' Link Data Table Body
        RepDataTable.CellStyle.FontSize = 9
        RepDataTable.CellStyle.Padding.All = "1mm"
        RepDataTable.Style.Borders.All = New LineDef("1pt", Color.Black)
        RepDataTable.Style.GridLines.All = New LineDef("1pt", Color.Black)
        ' Horizontal and Vertical Grid Lines
        RepDataTable.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        RepDataTable.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table is only added to the body here; the caller's Pdoc.Generate call lays it out
        ' into pages.
        Pdoc.Body.Children.Add(RepDataTable)
        ' Clean up the Dataset
        CustData.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub
End Class
