' Builds a landscape report of one customer's trucks and lets the user preview, print or email it
' as a PDF. The customer code is typed or picked from a lookup dialog. When focus leaves the box,
' the code is checked against the CUSTOMER table, which fills the name label and enables email
' only when the customer is found. Each output button repeats the non-blank check, disables the
' controls, and calls PrintMVCustList to fill the shared Pdoc document. It then hands Pdoc to a
' preview, a PDF export or an email step, clears it, and re-enables the controls. PrintMVCustList
' reads TRUCK rows, and for each truck GetLastTruckInvoiceNumber reads INVOICE for its newest
' invoice.
Option Compare Text

Imports C1.C1Preview

Public Class PrMvCustTruckList

    Private Sub LookCustomer()
        ' The shared value is reset before the dialog opens so that a code from an earlier lookup
        ' is not reused. It is copied into the box only when the dialog returns OK.
        SysVar.iStrData = " "
        Dim iLookCust As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If iLookCust.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        iLookCust.Dispose()
    End Sub

    ''' <summary>
    ''' Toggles every button and the code box together, so no second report or code change can start
    ''' while Pdoc is being built or used.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        BtnEMail.Enabled = lSet
        TxtCust_Code.Enabled = lSet
    End Sub

    Private Sub PrMvCustTruckList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Pdoc is one document reused by every preview, print and email run, so it is released
        ' only when the form closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrMvCustTruckList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts like Tab and moves to the next control. SuppressKeyPress stops the Enter key
        ' from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrMvCustTruckList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Customer Vehicle List")
        ToolTip.SetToolTip(BtnPrint, "Print Customer Vehicle List directly to Printer")
        ToolTip.SetToolTip(BtnEMail, "EMail Print Customer Vehicle List")
        ToolTip.SetToolTip(BtnPreview, "Preview Print Customer Vehicle List")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        TxtCust_Code.Text = ""
        ' Typed codes are forced to upper case, in line with the ToUpper applied in the Validating
        ' handler.
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally and reports OK to the
        ' caller.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' A blank code is possible here because Validating accepts an empty box, so each output
        ' button repeats this check before building a report.
        If TxtCust_Code.Text.ToString.Trim.Length = 0 Then
            MsgBox("Customer Code Required!", MsgBoxStyle.Critical, "Customer Code Validation")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        PrintMVCustList()
        ' Generate must run after PrintMVCustList has added the table, so the preview gets
        ' laid-out pages and the page-number tags in the header are resolved.
        Pdoc.Generate()
        Dim iPreview As New PreviewNew(Pdoc, "Print Customer Vehicle List", False)
        iPreview.ShowDialog(Me)
        iPreview.Dispose()
        ' Clear empties Pdoc so the next run starts from an empty document. PrintMVCustList adds a
        ' new body table on every call.
        Pdoc.Clear()
        System.GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub

  Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
    If TxtCust_Code.Text.ToString.Trim.Length = 0 Then
      MsgBox("Customer Code Required!", MsgBoxStyle.Critical, "Customer Code Validation")
      Exit Sub
    End If
    BtnSet(False)
    Cursor.Current = Cursors.WaitCursor
    BtnPreview.Enabled = False
    BtnExit.Enabled = False
    BtnPrint.Enabled = False
    PrintMVCustList()
    Pdoc.Generate()
    Dim iPreview As New PreviewNew(Pdoc, "Print Customer Vehicle List", True)
    iPreview.Show(Me)
    iPreview.Dispose()
    Pdoc.Clear()
    System.GC.Collect()
    Me.Focus()
    Cursor.Current = Cursors.Default
    BtnSet(True)
  End Sub

    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click
        If TxtCust_Code.Text.ToString.Trim.Length = 0 Then
            MsgBox("Customer Code Required!", MsgBoxStyle.Critical, "Customer Code Validation")
            Exit Sub
        End If
        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor
        Dim iStatus As New FrmStatus()
        iStatus.Show("Creating PDF File.... Please wait.....")
        BtnSet(False)
        PrintMVCustList()
        ' The PDF is written to the user data folder as CUSTMV.PDF. The same file name is passed
        ' to the email form below as the attachment.
        Pdoc.Export(SysFunc.ReturnUserDataPath.ToString + "CUSTMV.PDF", True)
        Cursor.Current = Cursors.WaitCursor
        iStatus.Dispose()

        Dim sCustId As String = TxtCust_Code.Text.ToString.Trim
        Dim sEmail1 As String = ""
        Dim sEmail2 As String = ""
        Dim sEmail3 As String = ""

        If sCustId.ToString.Trim.Length > 0 Then
            ' The code is padded to 20 characters with FillInSpace, the same form used by the
            ' validation and report queries, so all three look up CUST_ID with the same key.
            sCustId = SysFunc.FillInSpace(sCustId.ToString, 20)
            Dim oCustomerDS As New DataSet
            Dim sCustomerSQL As String
            Dim sCustomerFields As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
            sCustomerSQL = "SELECT " + sCustomerFields.ToString + " FROM CUSTOMER WHERE CUST_ID = " + SysFunc.PrepareStr(sCustId.ToString)
            Try
                Dim Custv As New VistaDB.Provider.VistaDBDataAdapter
                Custv.SelectCommand = New VistaDB.Provider.VistaDBCommand(sCustomerSQL.ToString, SysVar.TConn)
                Custv.Fill(oCustomerDS, "CUSTOMER")
                Custv.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                ' On a query error an empty CUSTOMER table is added, so the loop below finds no
                ' rows and all three addresses stay blank.
                If Not oCustomerDS.Tables.Contains("CUSTOMER") Then oCustomerDS.Tables.Add("CUSTOMER")
            End Try
            ' If more than one row matches, the addresses from the last row are the ones kept.
            For J As Integer = 0 To oCustomerDS.Tables("CUSTOMER").Rows.Count - 1
                sEmail1 = oCustomerDS.Tables("CUSTOMER").Rows(J)("EMAIL").ToString.Trim
                sEmail2 = oCustomerDS.Tables("CUSTOMER").Rows(J)("EMAIL2").ToString.Trim
                sEmail3 = oCustomerDS.Tables("CUSTOMER").Rows(J)("EMAIL3").ToString.Trim
            Next J
            oCustomerDS.Dispose()
        End If
        Dim sMessage As String = "Customer Vehicle List Attached in PDF format"
        Dim sSubject As String = "Re: Customer Vehicle List"
        ' Any of the three addresses may be empty when the customer has none on file or the query
        ' failed.
        Dim iEMail As New DRALEVO.EMail(sEmail1.ToString, sEmail2.ToString, sEmail3.ToString, sMessage, "CUSTMV.PDF", sSubject.ToString)
        iEMail.ShowDialog(Me)
        iEMail.Dispose()
        Me.Refresh()
        Cursor.Current = Cursors.Default
        GC.Collect()
        Me.Focus()
        Pdoc.Clear()
        BtnSet(True)
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        ' Validating runs when focus leaves the box. A blank code is accepted without cancelling,
        ' but the email button stays disabled until a code is found.
        Dim sCust_ID As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        BtnEMail.Enabled = False
        If sCust_ID.ToString.Trim.Length > 0 Then
            sCust_ID = SysFunc.FillInSpace(sCust_ID.ToString, 20)
            Dim sCustomerName As String = ""
            ' An empty name result is treated as the customer not being on file.
            sCustomerName = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", sCust_ID.ToString, "COMPANY", "").ToString.Trim
            If sCustomerName.ToString.Trim.Length > 0 Then
                LblCustName.Text = sCustomerName.ToString.Trim
                BtnEMail.Enabled = True
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                ' Cancel keeps focus in the box. Because the text was just cleared, leaving again
                ' with the empty box passes validation.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub PrintMVCustList()
        Dim iRow As Integer
        Dim nTotal As Integer
        Dim sCust_ID As String = TxtCust_Code.Text.ToString.Trim
        ' rr becomes the page header, repeated on every page. rt is the body table holding one row
        ' per truck plus a final total row.
        Dim rr As New RenderTable(Pdoc)
        Dim rt As New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        Pdoc.PageLayout.PageHeader = rr
        rr.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rr.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rr.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rr.Style.Spacing.Bottom = "2mm"
        rr.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rr.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rr.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Header row 0 spans all three columns for the client name. Row 1 holds the date, title
        ' and page number, aligned left, centre and right by column. Row 2 spans the columns again
        ' for the customer.
        rr.Cells(0, 0).SpanCols = 3
        rr.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rr.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rr.Cells(0, 0).Style.FontSize = 12
        rr.Cells(0, 0).Style.FontBold = True
        rr.Cells(0, 0).Style.FontUnderline = True
        rr.Cells(1, 0).Text = "Date: " + Format(Now.Date, "MMM dd, yyyy")
        rr.Cells(1, 0).Style.FontSize = 10
        rr.Cells(1, 0).Style.FontBold = True
        rr.Cells(1, 1).Text = "Customer Vehicle (Truck) List"
        rr.Cells(1, 1).Style.FontSize = 10
        rr.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are document tags that are replaced with numbers when
        ' Pdoc.Generate lays out the pages.
        rr.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rr.Cells(1, 2).Style.FontSize = 10
        rr.Cells(1, 2).Style.FontBold = True
        sCust_ID = SysFunc.FillInSpace(sCust_ID.ToString, 20)
        rr.Cells(2, 0).SpanCols = 3
        rr.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rr.Cells(2, 0).Text = "Customer: " + sCust_ID.ToString.Trim + "   " + DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", sCust_ID.ToString, "COMPANY", "").ToString.Trim
        rr.Cells(2, 0).Style.FontSize = 10
        rr.Cells(2, 0).Style.FontBold = True

        ' Marking row 0 as a page-header row group repeats the column headings at the top of each
        ' page when the table runs past one page.
        rt.RowGroups(0, 1).PageHeader = True
        rt.Cells(0, 0).Text = "MAKE"
        rt.Cells(0, 1).Text = "MODEL"
        rt.Cells(0, 2).Text = "YEAR"
        rt.Cells(0, 3).Text = "PLATE #"
        rt.Cells(0, 4).Text = "UNIT #"
        rt.Cells(0, 5).Text = "VIN"
        rt.Cells(0, 6).Text = "REGISTRATION #"
        rt.Cells(0, 7).Text = "DECAL EXPIRY"
        rt.Cells(0, 8).Text = "LAST INVOICE"
        ' The nine column widths add up to 10.3 in the document's unit.
        rt.Cols(0).Width = 1.5
        rt.Cols(1).Width = 1.4
        rt.Cols(2).Width = 0.5
        rt.Cols(3).Width = 1
        rt.Cols(4).Width = 0.8
        rt.Cols(5).Width = 1.7
        rt.Cols(6).Width = 1.6
        rt.Cols(7).Width = 1
        rt.Cols(8).Width = 0.8
        rt.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rt.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rt.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Rows(0).Style.BackColor = Color.FromArgb(&HE1, &HE1, &HE1)
        ' Data starts at row 1 because row 0 holds the headings. After the loop, iRow points one
        ' past the last truck, where the total goes. For example, three trucks fill rows 1 to 3
        ' and the total goes in row 4.
        iRow = 1

        Dim oTruckDS As New DataSet
        Dim sTruckSQL As String
        Dim sTruckFields As String = "CUST_ID, MVDATE, DECAL, UNITNO, PLATENO, VEH_ID, REGNO, MAKE, MODEL, MODELYEAR, TRUCKID"
        sTruckSQL = "SELECT " + sTruckFields.ToString + " FROM TRUCK WHERE"
        sTruckSQL = sTruckSQL + " CUST_ID = " + SysFunc.PrepareStr(sCust_ID.ToString)
        ' Rows are ordered by MVDATE, which is the value shown under DECAL EXPIRY, and then by
        ' DECAL.
        sTruckSQL = sTruckSQL + "  ORDER BY MVDATE, DECAL"
        Try
            Dim Truckv As New VistaDB.Provider.VistaDBDataAdapter
            Truckv.SelectCommand = New VistaDB.Provider.VistaDBCommand(sTruckSQL.ToString, SysVar.TConn)
            Truckv.Fill(oTruckDS, "TRUCK")
            Truckv.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Truck - Vehicle Database Connection - SQL Error")
            ' If the query fails, an empty TRUCK table lets the report still print with only the
            ' headings and "TOTAL: 0".
            If Not oTruckDS.Tables.Contains("TRUCK") Then oTruckDS.Tables.Add("TRUCK")
        End Try
        For I As Integer = 0 To oTruckDS.Tables("TRUCK").Rows.Count - 1
            nTotal = nTotal + 1
            rt.Cells(iRow, 0).Text = oTruckDS.Tables("TRUCK").Rows(I)("MAKE").ToString.Trim
            rt.Cells(iRow, 1).Text = oTruckDS.Tables("TRUCK").Rows(I)("MODEL").ToString.Trim
            rt.Cells(iRow, 2).Text = oTruckDS.Tables("TRUCK").Rows(I)("MODELYEAR").ToString.Trim
            rt.Cells(iRow, 3).Text = oTruckDS.Tables("TRUCK").Rows(I)("PLATENO").ToString.Trim
            rt.Cells(iRow, 4).Text = oTruckDS.Tables("TRUCK").Rows(I)("UNITNO").ToString.Trim
            rt.Cells(iRow, 5).Text = oTruckDS.Tables("TRUCK").Rows(I)("VEH_ID").ToString.Trim
            rt.Cells(iRow, 6).Text = oTruckDS.Tables("TRUCK").Rows(I)("REGNO").ToString.Trim
            ' A null MVDATE leaves the expiry cell blank.
            If Not IsDBNull(oTruckDS.Tables("TRUCK").Rows(I)("MVDATE")) Then
                rt.Cells(iRow, 7).Text = Format(oTruckDS.Tables("TRUCK").Rows(I)("MVDATE"), "MMM dd, yyyy")
            End If
            ' The invoice lookup runs only for a positive TRUCKID. The "##########" format turns a
            ' returned 0 into an empty string, so a truck with no invoice shows a blank cell.
            If oTruckDS.Tables("TRUCK").Rows(I)("TRUCKID") > 0 Then
                rt.Cells(iRow, 8).Text = Format(GetLastTruckInvoiceNumber(CLng(oTruckDS.Tables("TRUCK").Rows(I)("TRUCKID"))), "##########")
            End If
            rt.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            iRow = iRow + 1
        Next I

        rt.Cells(iRow, 0).SpanCols = 9
        rt.Cells(iRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ' The total spans all nine columns. For example, 0 trucks gives "TOTAL: 0" and 1234 trucks
        ' gives "TOTAL: 1,234".
        rt.Cells(iRow, 0).Text = "TOTAL: " + Format(nTotal, "###,###,##0")
        ' CellStyle sets the font size and padding for every cell. Explicit row and cell fonts set
        ' above still apply to their own rows and cells.
        rt.CellStyle.FontSize = 9
        rt.CellStyle.Padding.All = "1mm"
        rt.Style.Borders.All = New LineDef("1pt", Color.Black)
        rt.Style.GridLines.All = New LineDef("1pt", Color.Black)
        rt.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        rt.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

        ' The finished table becomes the whole body of Pdoc. The callers remove it with Pdoc.Clear
        ' after each run.
        Pdoc.Body.Children.Add(rt)
        oTruckDS.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Returns the number of the invoice with the latest INVDATE for the truck. It returns 0 when
    ''' the id is not positive, when the truck has no invoices, or when the user cancels after a
    ''' query error.
    ''' </summary>
    Private Function GetLastTruckInvoiceNumber(nTruckId As Long) As Long
        Dim rVal As Long = 0
        If nTruckId > 0 Then
            Dim lValid As Boolean = True
            Dim oDS As New DataSet
            Dim sSQL As String
            sSQL = "SELECT INVOICE, TRUCKID, INVDATE FROM INVOICE WHERE TRUCKID = " + nTruckId.ToString + " ORDER BY INVDATE DESC"
            ' The invoice query is retried, with a message each time, until Fill succeeds or the
            ' user cancels. lValid is cleared on success or Cancel.
            While lValid = True
                Try
                    Dim oVB As New VistaDB.Provider.VistaDBDataAdapter
                    oVB.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)
                    oVB.Fill(oDS, "INVOICE")
                    lValid = False
                    oVB.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lValid = False
                        ' On Cancel an empty INVOICE table is added, so the loop below reads
                        ' nothing and the function returns 0.
                        If Not oDS.Tables.Contains("INVOICE") Then oDS.Tables.Add("INVOICE")
                    End If
                End Try
            End While
            ' Only the first row is read, which is the newest invoice because the query sorts by
            ' INVDATE descending.
            For I As Integer = 0 To oDS.Tables("INVOICE").Rows.Count - 1
                rVal = CLng(oDS.Tables("INVOICE").Rows(I)("INVOICE"))
                Exit For
            Next I
            oDS.Dispose()
        End If
        Return rVal
    End Function

End Class
