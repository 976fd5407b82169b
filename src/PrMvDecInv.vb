''' <summary>
''' Builds a landscape list of truck records whose MVI decal expiry date falls in a chosen range,
''' optionally narrowed to one customer and unit, and then previews it, prints it or exports it to
''' PDF for e-mail. Every output button runs ValidateRepDataInput first, then PrintMVList to fill
''' the shared Pdoc document, and calls Pdoc.Clear afterwards so the next run starts from an empty
''' body. The customer code box feeds both the query filter and the e-mail addresses, and its
''' Validating handler decides whether the e-mail button is enabled. Customer lookups go through the
''' shared SysVar.iStrData value and the FillInSpace width of 20 used throughout.
''' </summary>
Public Class PrMvDecInv
    Private Sub LookCustomer()
        ' The lookup dialog returns its choice through the shared SysVar.iStrData, so it is reset
        ' first and copied into the box only when the dialog ends with OK.
        SysVar.iStrData = " "
        Dim FrmCust As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If FrmCust.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        FrmCust.Dispose()
    End Sub

    ''' <summary>
    ''' Locks the inputs and the preview, print and exit buttons during output so a second run
    ''' cannot start while Pdoc is being built. BtnEMail is left alone because its state comes from
    ''' the customer Validating handler.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        ' used to enable and disable buttons and textboxes
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet

        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.TxtCust_Code.Enabled = lSet
        Me.TxtUnitNo.Enabled = lSet
    End Sub

    Private Sub PrMvDecInv_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Pdoc is reused by every output run, so it is released only when the form closes.
        Me.Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrMvDecInv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves focus to the next control like Tab; suppressing the key stops Enter from
        ' also doing its normal action.
        If e.KeyCode = Keys.Return Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrMvDecInv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set button tooltips
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Reminder / MVI Decal Expiry List")
        ToolTip.SetToolTip(BtnPrint, "Print Reminder / MVI Decal Expiry List directly to Printer")
        ToolTip.SetToolTip(BtnEMail, "EMail List - Applicable only when individual customer is selected")
        ToolTip.SetToolTip(BtnPreview, "Preview Reminder / MVI Decal Expiry List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Reminder / MVI Expiry Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Reminder / MVI Expiry Date")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number to print only")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        ' initialization of screen
        TxtCust_Code.Clear()
        TxtUnitNo.Clear()
        ' Defaults to a range that starts 30 days before today and ends today.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks run in order: To date, From date, then the range, and only the first failure is
    ''' reported. Returns False so the caller leaves before any document work.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim iStatus As Boolean = True

        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To MVI Expiry Date!!", MsgBoxStyle.OkOnly, "TO MVI Expiry Date Validation")
            iStatus = False
        End If
        If iStatus = True Then
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From MVI Expiry Date!", MsgBoxStyle.OkOnly, "From Expiry Date Validation")
                iStatus = False
            End If
        End If
        If iStatus = True Then
            Dim FromDate As DateTime = CDate(C1DFromDate.Value)
            Dim ToDate As DateTime = CDate(C1DToDate.Value)
            ' Compares date parts only, so times are ignored and a range whose two dates are equal
            ' passes.
            If FromDate.Date > ToDate.Date Then
                MsgBox("Error in MVI Expiry Date Range!", MsgBoxStyle.OkOnly, "MVI Expiry Date Range Validation")
                iStatus = False
            End If
        End If
        Return iStatus
    End Function

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = False Then
            Exit Sub
        End If
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnSet(False)
        PrintMVList()
        ' PrintMVList only adds content; Generate lays out the pages that the preview then shows.
        Pdoc.Generate()
        Dim PrintPreview As New PreviewNew(Pdoc, "Print MVI Decal Expiry List", False)
        PrintPreview.ShowDialog(Me)
        PrintPreview.Dispose()

        ' PrintMVList adds a new table to Pdoc.Body on each call, so clearing here keeps the next
        ' run from stacking on this one.
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = False Then
            Exit Sub
        End If
        BtnSet(False)
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        PrintMVList()
        Pdoc.Generate()
        Dim PrintPreview As New PreviewNew(Pdoc, "Print MVI Decal Expiry List", True)
        PrintPreview.Show(Me)
        PrintPreview.Dispose()

        Pdoc.Clear()
        GC.Collect()
        Me.Focus()

        Cursor.Current = System.Windows.Forms.Cursors.Default
        BtnSet(True)
    End Sub

    Private Sub BtnEMail_Click(sender As System.Object, e As System.EventArgs) Handles BtnEMail.Click
        ' E-Mail List - Customer Specific in PDF format
        If ValidateRepDataInput() = False Then
            Exit Sub
        End If

        BtnSet(False)
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' show please wait screen - Create PDF file
        Dim PleaseWait As New FrmStatus
        PleaseWait.Show("Creating PDF File.... Please wait.....")
        BtnSet(False)
        PrintMVList()

        ' The PDF is written to the user data path, while the EMail form below is given only the
        ' file name.
        Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & "MVIDEC.PDF", True)
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        PleaseWait.Dispose()

        Dim ToCust_Code As String = TxtCust_Code.Text.ToString.Trim
        Dim ToCustEMail As String = ""
        Dim ToCustEMail2 As String = ""
        Dim ToCustEMail3 As String = ""

        ' check if specific customer is selected
        If ToCust_Code.ToString.Trim.Length > 0 Then
            ' Uses the same FillInSpace width of 20 as the other customer lookups so the key
            ' matches CUST_ID.
            ToCust_Code = SysFunc.FillInSpace(ToCust_Code.ToString, 20)
            ' retrieve customer information
            Dim CUSTData As New DataSet
            Dim iSQL As String
            Dim iSQLFields As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
            iSQL = "SELECT " & iSQLFields.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(ToCust_Code.ToString)
            Try
                Dim CUSTDA As New VistaDB.Provider.VistaDBDataAdapter
                CUSTDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(iSQL.ToString, SysVar.TConn)
                CUSTDA.Fill(CUSTData, "CUSTOMER")
                CUSTDA.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                ' On a query error an empty CUSTOMER table is added so the loop below runs zero
                ' times and the addresses stay empty.
                If Not CUSTData.Tables.Contains("CUSTOMER") Then CUSTData.Tables.Add("CUSTOMER")
            End Try

            ' Each row overwrites the three addresses, so if several rows match, the last one is
            ' used.
            For iRec As Integer = 0 To CUSTData.Tables("CUSTOMER").Rows.Count - 1
                ToCustEMail = CUSTData.Tables("CUSTOMER").Rows(iRec)("EMAIL").ToString.Trim
                ToCustEMail2 = CUSTData.Tables("CUSTOMER").Rows(iRec)("EMAIL2").ToString.Trim
                ToCustEMail3 = CUSTData.Tables("CUSTOMER").Rows(iRec)("EMAIL3").ToString.Trim
            Next iRec
            CUSTData.Dispose()
        End If

        Dim Body_Msg, EMailSub As String
        Body_Msg = "MVI Expiry List Attached in PDF format"
        EMailSub = "Re: MVI Decal Expiry Notification"
        Dim EMailForm As New EMail(ToCustEMail.ToString, ToCustEMail2.ToString, ToCustEMail3.ToString, Body_Msg, "MVIDEC.PDF", EMailSub.ToString)
        EMailForm.ShowDialog(Me)
        EMailForm.Dispose()

        Me.Refresh()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        GC.Collect()
        Me.Focus()
        ' Clears the document only after the EMail form closes, because the export above came from
        ' it.
        Pdoc.Clear()
        'enable all the controls on the form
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

    ''' <summary>
    ''' Turns the e-mail button off, then on again only when a nonblank code resolves to a company
    ''' name. An unknown code clears the box and cancels, keeping focus here; a blank code passes
    ''' with e-mail disabled.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim ToCust_Code As String
        ' Upper-cased here, but PrintMVList and the e-mail lookup read the box text as typed.
        ToCust_Code = TxtCust_Code.Text.ToString.ToUpper.Trim
        Me.LblCustName.ResetText()
        Me.BtnEMail.Enabled = False
        If ToCust_Code.ToString.Trim.Length > 0 Then
            ToCust_Code = SysFunc.FillInSpace(ToCust_Code.ToString, 20)
            Dim CustName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", ToCust_Code.ToString, "COMPANY", "").ToString.Trim
            If CustName.ToString.Trim.Length > 0 Then
                LblCustName.Text = CustName.ToString.Trim
                BtnEMail.Enabled = True
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets up the page, a three-column page header and a ten-column grid, queries TRUCK with the
    ''' current filters and adds one grid row per record plus a total row. The finished table is
    ''' appended to Pdoc.Body; callers must Generate, Export and Clear it.
    ''' </summary>
    Private Sub PrintMVList()

        Dim RowPtr As Integer
        Dim RowCnt As Integer = 0

        Dim ToCust_Code As String = TxtCust_Code.Text.ToString.Trim
        Dim ToUnit_Num As String = TxtUnitNo.Text.ToString.Trim

        Dim RenderHead As New C1.C1Preview.RenderTable(Pdoc)
        Dim RenderTab As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' The header table is set as the page header, so it repeats on every page, unlike the grid
        ' below.
        Pdoc.PageLayout.PageHeader = RenderHead
        RenderHead.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        RenderHead.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        RenderHead.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        RenderHead.Style.Spacing.Bottom = "2mm"
        RenderHead.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        RenderHead.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        RenderHead.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Header
        RenderHead.Cells(0, 0).SpanCols = 3
        RenderHead.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        RenderHead.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        RenderHead.Cells(0, 0).Style.FontSize = 12
        RenderHead.Cells(0, 0).Style.FontBold = True
        RenderHead.Cells(0, 0).Style.FontUnderline = True
        RenderHead.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        RenderHead.Cells(1, 0).Style.FontSize = 10
        RenderHead.Cells(1, 0).Style.FontBold = True
        RenderHead.Cells(1, 1).Text = "MVI Decal Expiry From Truck (Vehicle) List"
        RenderHead.Cells(1, 1).Style.FontSize = 10
        RenderHead.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the preview library fills in at layout time,
        ' which is why Generate must run after this method.
        RenderHead.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RenderHead.Cells(1, 2).Style.FontSize = 10
        RenderHead.Cells(1, 2).Style.FontBold = True
        RenderHead.Cells(2, 0).SpanCols = 3
        RenderHead.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        RenderHead.Cells(2, 0).Text = "From MVI Decal Expiry Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        RenderHead.Cells(2, 0).Style.FontSize = 10
        RenderHead.Cells(2, 0).Style.FontBold = True

        ' The padded code still trims to empty when the box was blank, so the customer filter
        ' below is skipped for a blank box.
        If ToCust_Code.ToString.Length < 20 Then ToCust_Code = SysFunc.FillInSpace(ToCust_Code.ToString, 20)
        If ToUnit_Num.ToString.Length > 0 Then ToUnit_Num = SysFunc.FillInSpace(ToUnit_Num.ToString, 15)

        ' Work on grid print and selection
        RenderTab.RowGroups(0, 1).PageHeader = True ' repeat header on new page
        RenderTab.Cells(0, 0).Text = "MVI Expiry Date"
        RenderTab.Cells(0, 1).Text = "MVI Decal #"
        RenderTab.Cells(0, 2).Text = "Customer Name"
        RenderTab.Cells(0, 3).Text = "Unit #"
        RenderTab.Cells(0, 4).Text = "Plate #"
        RenderTab.Cells(0, 5).Text = "VIN"
        RenderTab.Cells(0, 6).Text = "Registration #"
        RenderTab.Cells(0, 7).Text = "Make"
        RenderTab.Cells(0, 8).Text = "Model"
        RenderTab.Cells(0, 9).Text = "Telephone #"

        ' Ten widths for the ten columns titled above; the customer name column gets the most
        ' room.
        RenderTab.Cols(0).Width = 0.9
        RenderTab.Cols(1).Width = 0.8
        RenderTab.Cols(2).Width = 2.4
        RenderTab.Cols(3).Width = 0.8
        RenderTab.Cols(4).Width = 0.8
        RenderTab.Cols(5).Width = 1.7
        RenderTab.Cols(6).Width = 1.0
        RenderTab.Cols(7).Width = 1.4
        RenderTab.Cols(8).Width = 1.4
        RenderTab.Cols(9).Width = 1.0

        RenderTab.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        RenderTab.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        RenderTab.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        RenderTab.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' collect data and fill
        RowPtr = 1 ' start of data grid
        ' get rec from truck file based on selection criteria
        Dim TRKData As New DataSet
        Dim iSQL As String
        Dim iSQLFields As String = "CUST_ID, MVDATE, DECAL, UNITNO, PLATENO, VEH_ID, REGNO, MAKE, MODEL"
        iSQL = "SELECT " & iSQLFields.ToString & " FROM TRUCK WHERE"
        Dim ToDate As DateTime = CDate(C1DToDate.Value)
        Dim FromDate As DateTime = CDate(C1DFromDate.Value)
        'MVDATE
        iSQL = iSQL.ToString & " (MVDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(FromDate.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(ToDate.Date) & "')"
        'CUSTOMER
        If ToCust_Code.ToString.Trim.Length > 0 Then
            iSQL = iSQL.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(ToCust_Code.ToString)
            ' The unit filter is only added inside the customer branch, so a unit number entered
            ' without a customer code has no effect.
            If ToUnit_Num.ToString.Length > 0 Then iSQL = iSQL.ToString & " AND UNITNO = " & SysFunc.PrepareStr(ToUnit_Num.ToString)
        End If
        ' Sorting by date, then customer, then decal puts each date's expiries together and groups
        ' them by customer within that date.
        iSQL = iSQL.ToString & "  ORDER BY MVDATE, CUST_ID, DECAL"
        Try
            Dim TRKDA As New VistaDB.Provider.VistaDBDataAdapter
            TRKDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(iSQL.ToString, SysVar.TConn)
            TRKDA.Fill(TRKData, "TRUCK")
            TRKDA.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Truck - Vehicle Database Connection - SQL Error")
            ' An empty TRUCK table after a query error lets the loop run zero times, so the
            ' document still renders with a total of 0.
            If Not TRKData.Tables.Contains("TRUCK") Then TRKData.Tables.Add("TRUCK")
        End Try
        Dim CustID As String
        LblMsg.Visible = True
        ' Each record makes two more customer lookups, one for the company name and one for the
        ' phone. The label refresh inside the loop is what shows progress, since the loop runs on
        ' the form's thread.
        For iRec As Integer = 0 To TRKData.Tables("TRUCK").Rows.Count - 1
            CustID = TRKData.Tables("TRUCK").Rows(iRec)("CUST_ID").ToString.Trim
            ' Display Processing in info field
            RowCnt = RowCnt + 1
            LblMsg.Text = "Processing MVI Decal Expiry List for: " & CustID.ToString.Trim
            LblMsg.Refresh()
            ' A null expiry date leaves the first cell blank instead of failing in Format.
            If Not IsDBNull(TRKData.Tables("TRUCK").Rows(iRec)("MVDATE")) Then
                RenderTab.Cells(RowPtr, 0).Text = Format(TRKData.Tables("TRUCK").Rows(iRec)("MVDATE"), "MMM dd, yyyy")
            End If
            RenderTab.Cells(RowPtr, 1).Text = TRKData.Tables("TRUCK").Rows(iRec)("DECAL").ToString.Trim
            CustID = SysFunc.FillInSpace(CustID.ToString, 20)
            ' Padded to width 20 to match the stored CUST_ID key; the trimmed value read above
            ' would not match it.
            RenderTab.Cells(RowPtr, 2).Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", CustID.ToString, "COMPANY", "").ToString.Trim
            RenderTab.Cells(RowPtr, 3).Text = TRKData.Tables("TRUCK").Rows(iRec)("UNITNO").ToString.Trim
            RenderTab.Cells(RowPtr, 4).Text = TRKData.Tables("TRUCK").Rows(iRec)("PLATENO").ToString.Trim
            RenderTab.Cells(RowPtr, 5).Text = TRKData.Tables("TRUCK").Rows(iRec)("VEH_ID").ToString.Trim
            RenderTab.Cells(RowPtr, 6).Text = TRKData.Tables("TRUCK").Rows(iRec)("REGNO").ToString.Trim
            RenderTab.Cells(RowPtr, 7).Text = TRKData.Tables("TRUCK").Rows(iRec)("MAKE").ToString.Trim
            RenderTab.Cells(RowPtr, 8).Text = TRKData.Tables("TRUCK").Rows(iRec)("MODEL").ToString.Trim
            If CustID.ToString.Length > 0 Then
                CustID = SysFunc.FillInSpace(CustID.ToString, 20)
                RenderTab.Cells(RowPtr, 9).Text = SysFunc.ReturnPhoneFormat(DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", CustID.ToString, "PHONE", "").ToString)
            End If
            RenderTab.Rows(RowPtr).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            RowPtr = RowPtr + 1
        Next iRec
        'print total
        RenderTab.Cells(RowPtr, 0).SpanCols = 10
        RenderTab.Cells(RowPtr, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        RenderTab.Cells(RowPtr, 0).Text = "TOTAL: " & Format(RowCnt, "###,###,##0")
        ' set font and borders lines
        RenderTab.CellStyle.FontSize = 9
        RenderTab.CellStyle.Padding.All = "1mm"
        RenderTab.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        RenderTab.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        RenderTab.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        RenderTab.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        Pdoc.Body.Children.Add(RenderTab)
        TRKData.Dispose()
        GC.Collect()
        ' Hides the progress label once the table is built, so it does not stay visible after the
        ' output is shown.
        LblMsg.Visible = False

    End Sub

End Class
