' A Windows form that builds a landscape parts-sales report for one customer over an invoice-date
' range, optionally narrowed to one part, and then previews it, prints it or e-mails it as a PDF.
' The customer and part boxes are checked against the CUSTOMER and PARTS lookups when focus leaves
' them, and ValidateRepDataInput must pass before any output runs. PrintPartSold fills the form's
' shared Pdoc with a page-header table and a detail table built from an INVPART/INVOICE join plus
' part details from the PARTS table. The caller then generates Pdoc and clears it afterward.
' Option Compare Text makes the = string comparisons in this file case-insensitive, which includes
' the repeated-part check in the ChkOnce mode.
Option Compare Text
Imports System.ComponentModel
Imports C1.C1Preview
Imports VistaDB.Provider


Public Class PrPartSold
    ''' <summary>
    ''' Opens the customer browser seeded with the current box text; SysVar.iStrData is reset to a
    ''' single space first because the picked code is read back from that shared variable, not from
    ''' the dialog object; on any result other than OK the box is left unchanged.
    ''' </summary>
    Private Sub LookCustomer()
        'Parts Sales list by Customer
        SysVar.iStrData = " "
        Dim Bform As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If Bform.ShowDialog = DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        Bform.Dispose()
    End Sub

    ''' <summary>
    ''' Same lookup pattern as LookCustomer, but for the part code box, using the LookParts browser.
    ''' </summary>
    Private Sub LookPartNo()
        'Print Parts Sales list by Customer
        SysVar.iStrData = " "
        Dim Bform As New LookParts(TxtPartNo.Text.ToString)
        If Bform.ShowDialog = DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        Bform.Dispose()
    End Sub

    ''' <summary>
    ''' Releases the report document held by the form when the form closes, then forces a garbage
    ''' collection.
    ''' </summary>
    Private Sub PrPartSold_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        'Print Parts Sales list by Customer
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so Enter moves to the next field; suppressing the key keeps the focused
    ''' control from also acting on Enter. A form-level KeyDown only sees keys typed in child
    ''' controls when KeyPreview is on.
    ''' </summary>
    Private Sub PrPartSold_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        'Print Parts Sales list by Customer
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPartSold_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Print Parts Sales list by Customer
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Part Sales List By Customer")
        ToolTip.SetToolTip(BtnPrint, "Print Part Sales List By Customer directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Part Sales List By Customer")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(ChkOnce, "Show Part Code once - Hide Parts sold multiple times.")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code or leave blank for all - Press F5 or Double Click to Search / Browse Parts Inventory File")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        ' The default range runs from 30 days before today up to today, both at midnight because
        ' Now.Date drops the time.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The function's own return variable is used as a running flag: each check runs only while it
    ''' is still True, so the user sees at most one message, in this order: To date, From date,
    ''' customer code, range.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        'Print Parts Sales list by Customer
        ValidateRepDataInput = True
        ' ValueIsDbNull is True when the date control has been emptied, so blank dates are
        ' rejected before they are read as Date values.
        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            ValidateRepDataInput = False
        End If

        If ValidateRepDataInput = True Then
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                ValidateRepDataInput = False
            End If
        End If

        If ValidateRepDataInput = True Then
            If TxtCust_Code.Text.ToString.Trim.Length = 0 Then
                ValidateRepDataInput = False
                MsgBox("Customer Code Required!", MsgBoxStyle.Critical, "Customer Code Validation")
            End If
        End If

        Dim FromDate As Date
        Dim ToDate As Date
        If ValidateRepDataInput = True Then
            FromDate = C1DFromDate.Value
            ToDate = C1DToDate.Value
            ' Only the date parts are compared, so From equal to To passes and gives a one-day
            ' report; From one day after To fails.
            If FromDate.Date > ToDate.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                ValidateRepDataInput = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Called with False before a report is built and with True afterward, so the inputs cannot be
    ''' changed while PrintPartSold reads them.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        'Print Parts Sales list by Customer
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
        TxtPartNo.Enabled = lSet
        ChkOnce.Enabled = lSet
    End Sub

    ''' <summary>
    ''' The customer code is checked here before the Yes/No prompt; the full validation runs only
    ''' after the user answers Yes.
    ''' </summary>
    Private Sub BtnEMail_Click(sender As Object, e As EventArgs) Handles BtnEMail.Click
        'Print Parts Sales list by Customer
        If TxtCust_Code.Text.ToString.Trim.Length = 0 Then
            MsgBox("Customer Code Required to E-Mail Parts Sales list by Customer", MsgBoxStyle.Critical, "Parts Sales List by Customer")
            Exit Sub
        End If

        Dim Ans As MsgBoxResult
        Ans = MsgBox("E-Mail List in PDF format?", MsgBoxStyle.YesNo, "E-Mail Parts Sales List By Customer")
        If Ans = MsgBoxResult.Yes Then
            If ValidateRepDataInput() Then
                BtnSet(False)
                PrintPartSold()
                Pdoc.Clear()
                ' The report is rebuilt and generated while a status form is shown, then exported
                ' to PARTSALE.PDF in the user data folder; Pdoc.Clear afterward empties the
                ' document for the next run.
                Cursor.Current = Cursors.WaitCursor
                Dim Frm1 As New FrmStatus
                Frm1.Show("Creating PDF File.... Please wait.....")
                PrintPartSold()
                Pdoc.Generate()
                Cursor.Current = Cursors.WaitCursor
                Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & "PARTSALE.PDF", True)
                Cursor.Current = Cursors.WaitCursor
                Frm1.Dispose()
                Pdoc.Clear()

                'Fill in Customer E-Mail Address
                Dim CustomerNo As String = TxtCust_Code.Text.ToString.Trim
                Dim SoCustEMail As String = ""
                Dim SoCustEMail2 As String = ""
                Dim SoCustEMail3 As String = ""
                ' The code is padded to 20 characters, the same width used for every CUST_ID
                ' lookup in this form, so the parameter matches the stored key.
                If CustomerNo.ToString.Trim.Length > 0 Then
                    Dim SoCustAdataSet As New DataSet()
                    CustomerNo = SysFunc.FillInSpace(CustomerNo.ToString, 20)
                    Dim MyCustSelectQuery As String
                    Dim MyCustfld As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
                    MyCustSelectQuery = "SELECT " & MyCustfld.ToString & " FROM CUSTOMER WHERE CUST_ID = @CustId"
                    Try
                        Dim SoCustAdapter As New VistaDBDataAdapter
                        SoCustAdapter.SelectCommand = New VistaDBCommand(MyCustSelectQuery.ToString, SysVar.TConn)
                        SoCustAdapter.SelectCommand.Parameters.AddWithValue("@CustId", CustomerNo.ToString)
                        SoCustAdapter.Fill(SoCustAdataSet, "CUSTOMER")
                        SoCustAdapter.Dispose()
                    Catch myerror As Exception
                        MsgBox(myerror.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                        If Not SoCustAdataSet.Tables.Contains("CUSTOMER") Then SoCustAdataSet.Tables.Add("CUSTOMER")
                    End Try
                    Dim SoCustArow As Integer
                    ' If more than one row comes back, the last row's addresses win; with no rows
                    ' all three stay empty strings.
                    For SoCustArow = 0 To SoCustAdataSet.Tables("CUSTOMER").Rows.Count - 1
                        SoCustEMail = SoCustAdataSet.Tables("CUSTOMER").Rows(SoCustArow)("EMAIL").ToString.Trim
                        SoCustEMail2 = SoCustAdataSet.Tables("CUSTOMER").Rows(SoCustArow)("EMAIL2").ToString.Trim
                        SoCustEMail3 = SoCustAdataSet.Tables("CUSTOMER").Rows(SoCustArow)("EMAIL3").ToString.Trim
                    Next SoCustArow
                    SoCustAdataSet.Dispose()
                End If
                'End

                Dim MyBody As String = "Parts Sales list Attached in PDF format"
                Dim MySubject As String = "Re: Parts Sales list by Customer"
                ' Only the bare file name is passed, not the user data path that the PDF was
                ' exported to.
                Dim Bform As New EMail(SoCustEMail.ToString, SoCustEMail2.ToString, SoCustEMail3.ToString, MyBody, "PARTSALE.PDF", MySubject.ToString)
                Bform.ShowDialog(Me)
                Bform.Dispose()
                Me.Refresh()
                Cursor.Current = Cursors.Default
                GC.Collect()
                BtnSet(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog, and the caller
    ''' receives OK.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        'Print Parts Sales list by Customer
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds and generates the report, then shows it in a modal preview; Pdoc is cleared only
    ''' after the preview window closes.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        'Print Parts Sales list by Customer
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            PrintPartSold()
            Pdoc.Generate()
            Dim Bform As New PreviewNew(Pdoc, "Print Parts Sales list by Customer", False)
            Bform.ShowDialog(Me)
            Bform.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as Preview, but PreviewNew gets True instead of False and is opened with Show
    ''' rather than ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        'Print Parts Sales list by Customer
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            PrintPartSold()
            Pdoc.Generate()
            Dim Bform As New PreviewNew(Pdoc, "Print Parts Sales list by Customer", True)
            Bform.Show(Me)
            Bform.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(sender As Object, e As EventArgs) Handles TxtCust_Code.DoubleClick
        'Print Parts Sales list by Customer
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCust_Code.KeyDown
        'Print Parts Sales list by Customer
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' A blank code only clears the name label and lets focus move on; a code that is not found is
    ''' cleared and e.Cancel keeps focus in the now-empty box.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(sender As Object, e As CancelEventArgs) Handles TxtCust_Code.Validating
        'Print Parts Sales list by Customer
        Dim CustCode As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If CustCode.ToString.Trim.Length > 0 Then
            ' The upper-cased code is padded to 20 characters before the lookup; the COMPANY value
            ' that comes back becomes the label text, and an empty result counts as not on file.
            CustCode = SysFunc.FillInSpace(CustCode.ToString, 20)
            Dim OutName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", CustCode.ToString, "COMPANY", "").ToString.Trim
            If OutName.ToString.Trim.Length > 0 Then
                LblCustName.Text = OutName.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub TxtPartNo_DoubleClick(sender As Object, e As EventArgs) Handles TxtPartNo.DoubleClick
        'Print Parts Sales list by Customer
        LookPartNo()
    End Sub

    Private Sub TxtPartNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtPartNo.KeyDown
        'Print Parts Sales list by Customer
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If
    End Sub

    ''' <summary>
    ''' A blank part code is allowed and means every part. An unknown code is cleared without
    ''' setting e.Cancel, so focus can still leave, and the report then treats the empty box as all
    ''' parts.
    ''' </summary>
    Private Sub TxtPartNo_Validating(sender As Object, e As CancelEventArgs) Handles TxtPartNo.Validating
        'Print Parts Sales list by Customer
        Dim PartCode As String = TxtPartNo.Text.ToString.ToUpper.Trim
        LblPartNo.ResetText()

        If PartCode.ToString.Trim.Length > 0 Then
            PartCode = SysFunc.FillInSpace(PartCode.ToString, 20)
            Dim OutName As String = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", PartCode.ToString, "DESCRIPT", "").ToString.Trim
            If OutName.ToString.Trim.Length > 0 Then
                LblPartNo.Text = OutName.ToString.Trim
            Else
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.Critical, "Part Code Validation")
                TxtPartNo.Clear()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only fills Pdoc; it does not generate or clear it, so callers must call Pdoc.Generate before
    ''' showing or exporting and Pdoc.Clear afterward.
    ''' </summary>
    Private Sub PrintPartSold()
        'Print Parts Sales list by Customer by Part Code
        Dim SpoCustcd As String = TxtCust_Code.Text.ToString.Trim
        Dim SpoPartNo As String = TxtPartNo.Text.ToString.Trim
        Dim ColCnt As Integer

        Dim ClientT1 As New RenderTable(Pdoc)
        Dim ClientT2 As New RenderTable(Pdoc)

        'Page Settings
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' ClientT1 becomes the page header, so the client name, title, page counter, date range
        ' and customer line repeat on every page.
        Pdoc.PageLayout.PageHeader = ClientT1

        'Set Header Align
        ClientT1.Cols(0).SizingMode = CType(2, C1.C1Preview.TableSizingModeEnum)
        ClientT1.Cols(1).SizingMode = CType(2, C1.C1Preview.TableSizingModeEnum)
        ClientT1.Cols(2).SizingMode = CType(2, C1.C1Preview.TableSizingModeEnum)
        ClientT1.Style.Spacing.Bottom = "2mm"
        ClientT1.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        ClientT1.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        ClientT1.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        'Report Header
        ClientT1.Cells(0, 0).SpanCols = 3
        ClientT1.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        ClientT1.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        ClientT1.Cells(0, 0).Style.FontSize = 12
        ClientT1.Cells(0, 0).Style.FontBold = True
        ClientT1.Cells(0, 0).Style.FontUnderline = True
        ClientT1.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        ClientT1.Cells(1, 0).Style.FontSize = 10
        ClientT1.Cells(1, 0).Style.FontBold = True
        ClientT1.Cells(1, 1).Text = "PARTS SALES LIST BY CUSTOMER"
        ClientT1.Cells(1, 1).Style.FontSize = 10
        ClientT1.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that C1Preview replaces when the document is
        ' generated, giving text such as "Page: 2 of 5".
        ClientT1.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        ClientT1.Cells(1, 2).Style.FontSize = 10
        ClientT1.Cells(1, 2).Style.FontBold = True
        ClientT1.Cells(2, 0).SpanCols = 3
        ClientT1.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        ClientT1.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        ClientT1.Cells(2, 0).Style.FontSize = 10
        ClientT1.Cells(2, 0).Style.FontBold = True

        'One Detail Line below Header
        ClientT1.Cells(3, 0).SpanCols = 3
        ClientT1.Cells(3, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        SpoCustcd = SpoCustcd.ToString.Trim
        'Pad Customer Code with Spaces for DBF Call - Browse Length Default = 20 characters
        SpoCustcd = SysFunc.FillInSpace(SpoCustcd.ToString, 20)
        ' The customer's COMPANY is looked up with the padded code, and the trimmed code is
        ' appended after six spaces.
        ClientT1.Cells(3, 0).Text = "CUSTOMER NAME: " & DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", SpoCustcd.ToString, "COMPANY", "").ToString.Trim & "      " & SpoCustcd.ToString.Trim
        ClientT1.Cells(3, 0).Style.FontSize = 10
        ClientT1.Cells(3, 0).Style.FontBold = True

        'Establish Header
        With ClientT2.RowGroups(0, 1)
            .PageHeader = True
            ClientT2.Cells(0, 0).Text = "Part Code"
            ClientT2.Cells(0, 1).Text = "Description"
            ClientT2.Cells(0, 2).Text = "Barcode"
            ClientT2.Cells(0, 3).Text = "Manufacturer Part #"
            ClientT2.Cells(0, 4).Text = "Price"
            ClientT2.Cells(0, 5).Text = "Invoice Date"
            ClientT2.Cells(0, 6).Text = "Invoice #"
        End With
        ClientT2.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ClientT2.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        ClientT2.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        ClientT2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        'Set Column Width to Fixed Size
        ClientT2.Cols(0).Width = 1.7
        ClientT2.Cols(1).Width = 3.0
        ClientT2.Cols(2).Width = 1.4
        ClientT2.Cols(3).Width = 1.5
        ClientT2.Cols(4).Width = 1.0
        ClientT2.Cols(5).Width = 1.0
        ClientT2.Cols(6).Width = 1.0

        'Set Columns Alignment
        ClientT2.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        'Open Files
        Dim PartsFileObj As VistaDB.DDA.IVistaDBTable = DBFOpen.OpenOneFile("PARTS")
        ' Detail rows start at 1 because row 0 of ClientT2 is the column header.
        ColCnt = 1

        'Loop Through Invoice File Adding Records to readonly ClientT2 "for Part Code" Built Above Per Report Requirements from Invoice selected Date Range
        Dim FromDate As Date = C1DFromDate.Value
        Dim ToDate As Date = C1DToDate.Value
        Dim CrFld As String = "CUST_ID,INVOICE.INVOICE,INVOICE.INVDATE,INVPART.INVOICE,PARTNO,PRICE"
        Dim CrQry As String = "SELECT " & CrFld.ToString & " FROM INVPART INNER JOIN INVOICE ON INVPART.INVOICE = INVOICE.INVOICE WHERE"
        ' The dates go into the text as quoted literals from two different SysFunc formatters,
        ' while the customer and part go in as parameters. BETWEEN includes both ends, and VOID =
        ' False drops voided invoices.
        CrQry = CrQry.ToString & " (INVOICE.INVDATE BETWEEN '" + SysFunc.RetDBFromDateFormatTime(FromDate.Date) & "' AND '" + SysFunc.RetDBDateFormatTime(ToDate.Date) & "')"
        CrQry = CrQry.ToString & " AND VOID = False"
        If SpoCustcd.ToString.Length < 20 Then
            SpoCustcd = SysFunc.FillInSpace(SpoCustcd.ToString, 20)
        End If
        CrQry = CrQry.ToString & " AND CUST_ID = @CustId"
        ' The part filter is added only when a part code was entered; otherwise every part the
        ' customer bought in the range is listed.
        If SpoPartNo.ToString.Trim.Length > 0 Then
            If SpoPartNo.ToString.Length < 20 Then
                SpoPartNo = SysFunc.FillInSpace(SpoPartNo.ToString, 20)
            End If
            CrQry = CrQry.ToString & " AND PARTNO = @PartNo"
        End If

        ' Sorting by PARTNO keeps all rows for a part next to each other, which is what lets
        ' ChkOnce detect a repeat by comparing against the previous part only.
        CrQry = CrQry.ToString & " ORDER BY PARTNO, INVOICE.INVOICE"
        Dim CrDataSet As New DataSet()
        Try
            Dim DataAdapter As New VistaDBDataAdapter
            DataAdapter.SelectCommand = New VistaDBCommand(CrQry.ToString, SysVar.TConn)
            DataAdapter.SelectCommand.Parameters.AddWithValue("@CustId", SpoCustcd.ToString)
            If SpoPartNo.ToString.Trim.Length > 0 Then
                DataAdapter.SelectCommand.Parameters.AddWithValue("@PartNo", SpoPartNo.ToString)
            End If
            DataAdapter.Fill(CrDataSet, "INVPART")
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            PartsFileObj.Close()
            PartsFileObj.Dispose()
            Exit Sub
        End Try

        'Looping Var.
        Dim CRIndex As Long
        Dim CrPartNo As String = ""
        LblMsg.Visible = True
        LblMsg.Text = "Processing Inventory Sales list by Customer..."
        LblMsg.Refresh()
        For CRIndex = 0 To CrDataSet.Tables("INVPART").Rows.Count - 1

            'Validate record against filters before listing
            If Not CrDataSet.Tables("INVPART").Rows(CRIndex).Item("PARTNO").ToString.Trim.Length > 0 Then
                Continue For
            End If
            ' With ChkOnce only the first row of each part is listed. For example, rows A1/100,
            ' A1/105, B2/101 give two lines: A1 with invoice 100 and B2 with invoice 101. CrPartNo
            ' is updated before the PARTS lookup, so later rows of a part that was not found are
            ' skipped too.
            If ChkOnce.Checked Then
                If CrPartNo.ToString.Trim = CrDataSet.Tables("INVPART").Rows(CRIndex).Item("PARTNO").ToString.Trim Then
                    'Bypass all Listing After First Occurence of PartNo
                    Continue For
                Else
                    CrPartNo = CrDataSet.Tables("INVPART").Rows(CRIndex).Item("PARTNO").ToString.Trim
                    LblMsg.Text = "Processing Part #: " & CrPartNo.ToString.Trim
                    LblMsg.Refresh()
                    If CrPartNo.ToString.Length < 20 Then
                        CrPartNo = SysFunc.FillInSpace(CrPartNo.ToString, 20)
                    End If
                    ' The part code cell is written before the PARTS lookup. ColCnt advances only
                    ' when the part is found, so for a missing part the next listed row reuses the
                    ' same table row.
                    ClientT2.Cells(ColCnt, 0).Text = CrPartNo.ToString.Trim
                    'Report If File Record Found - Not Assume Found
                    If PartsFileObj.Find("PARTNO:" & SysFunc.PrepareStr(CrPartNo.ToString), "PARTS_PARTNO", False, False) Then
                        ClientT2.Cells(ColCnt, 1).Text = DBFOpen.GetStrData(PartsFileObj, "Descript").ToString.Trim
                        ClientT2.Cells(ColCnt, 2).Text = DBFOpen.GetStrData(PartsFileObj, "BarCode").ToString.Trim
                        ClientT2.Cells(ColCnt, 3).Text = DBFOpen.GetStrData(PartsFileObj, "FactPartNo").ToString.Trim
                        ' The price is formatted with a dollar sign, thousands separators and two
                        ' decimals; for example, 1234.5 becomes $1,234.50.
                        ClientT2.Cells(ColCnt, 4).Text = Format(CrDataSet.Tables("INVPART").Rows(CRIndex).Item("PRICE"), "$###,###,##0.00")
                        ClientT2.Cells(ColCnt, 5).Text = Format(CrDataSet.Tables("INVPART").Rows(CRIndex).Item("INVDATE"), "MMM dd, yyyy")
                        ClientT2.Cells(ColCnt, 6).Text = CrDataSet.Tables("INVPART").Rows(CRIndex).Item("INVOICE")
                        ClientT2.Rows(ColCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                        ColCnt = ColCnt + 1
                    End If
                End If
            Else
                ' Without ChkOnce, every invoice line whose part is found in PARTS gets its own
                ' row, so a part bought on three invoices appears three times.
                CrPartNo = CrDataSet.Tables("INVPART").Rows(CRIndex).Item("PARTNO").ToString.Trim
                LblMsg.Text = "Processing Part #: " & CrPartNo.ToString.Trim
                LblMsg.Refresh()
                If CrPartNo.ToString.Length < 20 Then
                    CrPartNo = SysFunc.FillInSpace(CrPartNo.ToString, 20)
                End If
                ClientT2.Cells(ColCnt, 0).Text = CrPartNo.ToString.Trim
                'Report If File Record Found - Not Assume Found
                If PartsFileObj.Find("PARTNO:" & SysFunc.PrepareStr(CrPartNo.ToString), "PARTS_PARTNO", False, False) Then
                    ClientT2.Cells(ColCnt, 1).Text = DBFOpen.GetStrData(PartsFileObj, "Descript").ToString.Trim
                    ClientT2.Cells(ColCnt, 2).Text = DBFOpen.GetStrData(PartsFileObj, "BarCode").ToString.Trim
                    ClientT2.Cells(ColCnt, 3).Text = DBFOpen.GetStrData(PartsFileObj, "FactPartNo").ToString.Trim
                    ClientT2.Cells(ColCnt, 4).Text = Format(CrDataSet.Tables("INVPART").Rows(CRIndex).Item("PRICE"), "$###,###,##0.00")
                    ClientT2.Cells(ColCnt, 5).Text = Format(CrDataSet.Tables("INVPART").Rows(CRIndex).Item("INVDATE"), "MMM dd, yyyy")
                    ClientT2.Cells(ColCnt, 6).Text = CrDataSet.Tables("INVPART").Rows(CRIndex).Item("INVOICE")
                    ClientT2.Rows(ColCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    ColCnt = ColCnt + 1
                End If
            End If

        Next

        'Add ClientT2 Data To The Document 
        ClientT2.Rows(ColCnt).Style.BackColor = Color.FromArgb(225, 225, 225)
        ClientT2.CellStyle.FontSize = 9
        ClientT2.CellStyle.Padding.All = "1mm"
        ClientT2.Style.Borders.All = New LineDef("1pt", Color.Black)
        ClientT2.Style.GridLines.All = New LineDef("1pt", Color.Black)
        ClientT2.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        ClientT2.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table is appended to the body, which holds only this report because callers clear
        ' Pdoc after each use.
        Pdoc.Body.Children.Add(ClientT2)

        ' Normal-path cleanup of the PARTS table and the query results; the progress label is
        ' hidden again.
        PartsFileObj.Close()
        PartsFileObj.Dispose()
        CrDataSet.Dispose()
        LblMsg.Visible = False

    End Sub

End Class
