' Builds a landscape list of decal inventory records whose MVI expiry date falls in a chosen
' range, optionally narrowed to one customer and unit, and sends it to preview, printer or a PDF
' for emailing. Each of the three output buttons runs the same sequence: ValidateRepDataInput
' checks the dates, BtnSet disables the inputs, the shared Pdoc is cleared, PrintMVList fills it,
' and the document is then generated or exported before Pdoc is cleared again and the inputs are
' re-enabled. Leaving the customer code box runs a validation that decides whether the email
' button is enabled. The customer lookup dialog hands its choice back through SysVar.iStrData
' rather than through a return value.
Imports C1.C1Preview
Imports C1.C1Preview.Forms
Imports C1.C1Preview.Export

Public Class PrMvDec
    Private Sub LookCustomer()
        ' The shared value is reset before the dialog opens so a code left by an earlier lookup
        ' does not carry into this one; on OK the code is read back from the same variable.
        SysVar.iStrData = " "
        Dim LookCd As New LookCust(Me.TxtCust_Code.Text.ToString, "CUSTID")

        If LookCd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        LookCd.Dispose()
    End Sub

    ''' <summary>
    ''' Pdoc is the report document that every output path reuses, so it is released only when the
    ''' form closes.
    ''' </summary>
    Private Sub PrMvDec_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so the user can move through the fields with Enter;
    ''' SuppressKeyPress keeps the Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub PrMvDec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrMvDec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Reminder / MVI Decal Expiry List")
        Me.ToolTip.SetToolTip(Me.BtnPrint, "Print Reminder / MVI Decal Expiry List directly to Printer")
        Me.ToolTip.SetToolTip(Me.BtnEMail, "EMail List - Applicable only when individual customer is selected")
        Me.ToolTip.SetToolTip(Me.BtnPreview, "Preview Reminder / MVI Decal Expiry List")
        Me.ToolTip.SetToolTip(Me.C1DFromDate, "Print From Reminder / MVI Expiry Date")
        Me.ToolTip.SetToolTip(Me.C1DToDate, "Print To Reminder / MVI Expiry Date")
        Me.ToolTip.SetToolTip(Me.TxtUnitNo, "Enter Unit Number to print only")
        Me.ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        TxtCust_Code.Clear()
        TxtUnitNo.Clear()

        ' The default range is the 30 days ending today, with both ends as dates only; e.g. on the
        ' 31st of a month the range starts on the 1st.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        ' Email stays off until a customer code passes TxtCust_Code_Validating, since the mail
        ' addresses come from that customer's record.
        BtnEMail.Enabled = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.[Default]

    End Sub
    ''' <summary>
    ''' Checks run in order and each one runs only if the earlier ones passed, so the user sees at
    ''' most one message. The range check compares date parts only, so equal From and To dates are
    ''' accepted.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lReturn As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To MVI Expiry Date!", MsgBoxStyle.OkOnly, "TO MVI Expiry Date Validation")
            lReturn = False
        End If
        If lReturn = True Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From MVI Expiry Date!", MsgBoxStyle.OkOnly, "From Expiry Date Validation")
                lReturn = False
            End If
        End If
        If lReturn = True Then
            Dim DtFrom, Dtto As Date
            DtFrom = C1DFromDate.Value
            Dtto = C1DToDate.Value
            If Date.Compare(DtFrom.Date, Dtto.Date) > 0 Then
                MsgBox("Error in MVI Expiry Date Range!", MsgBoxStyle.OkOnly, "MVI Expiry Date Range Validation")
                lReturn = False
            End If
        End If

        Return lReturn
    End Function

    ''' <summary>
    ''' BtnEMail is not touched here; its state is set only by Load and by the customer code
    ''' validation, so re-enabling the inputs does not turn it on.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
        TxtUnitNo.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened as a dialog and reports OK to
        ' the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Pdoc must be cleared before PrintMVList because PrintMVList adds a new table to the body on
    ''' each call; without the clear a second run would show two lists.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = True Then
            Dim prev As PreviewNew
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            BtnSet(False)
            Pdoc.Clear()
            PrintMVList()
            Pdoc.Generate()
            prev = New PreviewNew(Pdoc, "Print MVI Decal Expiry List", False)
            prev.ShowDialog(Me)
            prev.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as BtnPreview_Click, except that the preview form gets True as its third
    ''' argument and is shown modelessly with Show, so the lines after it run without waiting for it
    ''' to close.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = True Then
            Dim prev As PreviewNew
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            BtnSet(False)
            Pdoc.Clear()
            PrintMVList()
            Pdoc.Generate()
            prev = New PreviewNew(Pdoc, "Print MVI Decal Expiry List", True)
            prev.Show(Me)
            prev.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            BtnSet(True)
        End If
    End Sub
    ''' <summary>
    ''' Writes the report to MVIEXP.PDF in the user data path, then opens the EMail form with the
    ''' customer's up to three addresses. If no customer code is entered, all three addresses stay
    ''' empty.
    ''' </summary>
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click


        If ValidateRepDataInput() = True Then
            Dim prev As FrmStatus
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            prev = New FrmStatus
            prev.Show("Creating PDF File.... Please wait.....")
            BtnSet(False)
            Pdoc.Clear()
            PrintMVList()

            ' The file name is fixed, so each run writes to the same MVIEXP.PDF in that folder.
            Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & "MVIEXP.PDF", True)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            prev.Dispose()

            Dim tstr As String = TxtCust_Code.Text.ToString.Trim
            Dim EMail1 As String = ""
            Dim EMail2 As String = ""
            Dim EMail3 As String = ""

            If tstr.ToString.Trim.Length > 0 Then
                ' The code is passed through FillInSpace with width 20, the same as in the
                ' validation and in PrintMVList, so every customer lookup uses the same key form.
                tstr = SysFunc.FillInSpace(tstr.ToString, 20)

                Dim CDS As New DataSet
                Dim SQLCmd As String
                Dim CDA As VistaDB.Provider.VistaDBDataAdapter
                Dim ftyp2 As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
                SQLCmd = "SELECT " & ftyp2.ToString & " FROM CUSTOMER WHERE CUST_ID = @CUST_ID"
                Try
                    CDA = New VistaDB.Provider.VistaDBDataAdapter()
                    CDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(SQLCmd.ToString, SysVar.TConn)
                    CDA.SelectCommand.Parameters.AddWithValue("@CUST_ID", tstr.ToString)
                    CDA.Fill(CDS, "CUSTOMER")
                    CDA.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                    ' On failure an empty CUSTOMER table is added so the loop below finds zero
                    ' rows instead of failing on a missing table; the addresses then stay empty.
                    If Not CDS.Tables.Contains("CUSTOMER") Then CDS.Tables.Add("CUSTOMER")
                End Try

                Dim I As Integer
                ' If several rows matched, the last row's addresses win; a query on CUST_ID is
                ' expected to return at most one.
                For I = 0 To CDS.Tables("CUSTOMER").Rows.Count - 1
                    EMail1 = CDS.Tables("CUSTOMER").Rows(I).Item("EMAIL").ToString.Trim
                    EMail2 = CDS.Tables("CUSTOMER").Rows(I).Item("EMAIL2").ToString.Trim
                    EMail3 = CDS.Tables("CUSTOMER").Rows(I).Item("EMAIL3").ToString.Trim
                Next

                CDS.Dispose()

            End If

            Dim InBody As String = "MVI Expiry List Attached in PDF format"
            Dim InHead As String = "Re: MVI Decal Expiry Notification"

            ' Only the bare file name is passed, not the user data path it was written to.
            Dim PrEmail As New EMail(EMail1.ToString, EMail2.ToString, EMail3.ToString, InBody, "MVIEXP.PDF", InHead.ToString)

            PrEmail.ShowDialog(Me)
            PrEmail.Dispose()
            Me.Refresh()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            GC.Collect()
            Me.Focus()
            BtnSet(True)
        End If
    End Sub
    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        Call LookCustomer()
    End Sub
    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookCustomer()
        End If
    End Sub
    ''' <summary>
    ''' An empty box is accepted and just leaves email disabled with the name label cleared. A
    ''' non-empty code is upper-cased and padded to 20 before lookup; if no COMPANY value comes
    ''' back, the box is cleared and Cancel keeps focus in it.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim FillStr As String = Me.TxtCust_Code.Text.ToString.ToUpper.Trim
        BtnEMail.Enabled = False
        LblCustName.ResetText()
        If FillStr.ToString.Trim.Length > 0 Then
            FillStr = SysFunc.FillInSpace(FillStr.ToString, 20)
            Dim tStr As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", FillStr.ToString, "COMPANY", "").ToString.Trim
            If tStr.ToString.Trim.Length > 0 Then
                LblCustName.Text = tStr.ToString.Trim
                BtnEMail.Enabled = True
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lays out a three-column page header table and a ten-column list table on Pdoc, reads
    ''' matching DECINV rows, adds one table row per record plus a closing total row, and appends
    ''' the list to the document body. Generating or exporting is left to the caller.
    ''' </summary>
    Private Sub PrintMVList()
        Dim PrCount As Integer
        Dim PrTotal As Long = 0

        Dim CustId As String = TxtCust_Code.Text.ToString.Trim
        If CustId.ToString.Length > 0 Then
            If CustId.ToString.Length < 20 Then
                CustId = SysFunc.FillInSpace(CustId.ToString, 20)
            End If
        End If

        ' The unit number is padded to 15 characters; it is used as a filter only when a customer
        ' code is also given, so a unit number on its own is ignored.
        Dim UnitNo As String = TxtUnitNo.Text.ToString.Trim
        If UnitNo.ToString.Length > 0 Then
            If UnitNo.ToString.Length > 0 Then
                UnitNo = SysFunc.FillInSpace(UnitNo.ToString, 15)
            End If
        End If

        Dim FComp As DateTime
        Dim TComp As DateTime
        Dim rtFirst As New C1.C1Preview.RenderTable(Pdoc)
        Dim rtList As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' Using rtFirst as PageHeader repeats the client name, date, title, page counter and date
        ' range at the top of every page.
        Pdoc.PageLayout.PageHeader = rtFirst
        rtFirst.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rtFirst.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rtFirst.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rtFirst.Style.Spacing.Bottom = "2mm"
        rtFirst.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        rtFirst.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtFirst.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Row 0 spans all three columns so the client name is centered across the page; row 1
        ' holds date, title and page number in the left, center and right columns.
        rtFirst.Cells(0, 0).SpanCols = 3
        rtFirst.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtFirst.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rtFirst.Cells(0, 0).Style.FontSize = 12
        rtFirst.Cells(0, 0).Style.FontBold = True
        rtFirst.Cells(0, 0).Style.FontUnderline = True

        rtFirst.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rtFirst.Cells(1, 0).Style.FontSize = 10
        rtFirst.Cells(1, 0).Style.FontBold = True

        rtFirst.Cells(1, 1).Text = "MVI DECAL EXPIRY LIST - DECAL INVENTORY"
        rtFirst.Cells(1, 1).Style.FontSize = 10
        rtFirst.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are C1Preview tags that are replaced with the actual numbers
        ' when the document is generated.
        rtFirst.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rtFirst.Cells(1, 2).Style.FontSize = 10
        rtFirst.Cells(1, 2).Style.FontBold = True

        rtFirst.Cells(2, 0).SpanCols = 3
        rtFirst.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtFirst.Cells(2, 0).Text = "From MVI Decal Expiry Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & _
            " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        rtFirst.Cells(2, 0).Style.FontSize = 10
        rtFirst.Cells(2, 0).Style.FontBold = True

        ' Marking row 0 as a page header row group makes the column titles repeat at the top of
        ' each page the list runs onto.
        rtList.RowGroups(0, 1).PageHeader = True
        rtList.Cells(0, 0).Text = "MVI Expiry Date"
        rtList.Cells(0, 1).Text = "MVI Decal #"
        rtList.Cells(0, 2).Text = "Customer Name"
        rtList.Cells(0, 3).Text = "Unit #"
        rtList.Cells(0, 4).Text = "Plate #"
        rtList.Cells(0, 5).Text = "VIN"
        rtList.Cells(0, 6).Text = "Registration #"
        rtList.Cells(0, 7).Text = "Make"
        rtList.Cells(0, 8).Text = "Model"
        rtList.Cells(0, 9).Text = "Telephone #"

        rtList.Cols(0).Width = 0.9
        rtList.Cols(1).Width = 0.8
        rtList.Cols(2).Width = 2.4
        rtList.Cols(3).Width = 0.8
        rtList.Cols(4).Width = 0.8
        rtList.Cols(5).Width = 1.7
        rtList.Cols(6).Width = 1
        rtList.Cols(7).Width = 1.4
        rtList.Cols(8).Width = 1.4
        rtList.Cols(9).Width = 1

        rtList.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        rtList.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        rtList.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtList.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Row 0 holds the column titles, so data starts at row 1; after the loop PrCount is the
        ' record count plus one, which is the row used for the total. With 3 records, rows 1 to 3
        ' hold data and the total goes in row 4.
        PrCount = 1

        LblMsg.Visible = True
        LblMsg.Text = "Processing MVI Decal Expiry List..."
        LblMsg.Refresh()

        Dim CDS As New DataSet
        Dim SQLCmd As String
        Dim CDA As VistaDB.Provider.VistaDBDataAdapter
        Dim ftyp1 As String = "CUST_ID, MVDATE, DECAL, UNITNO, PLATENO, VEH_ID, REGNO, MAKE, MODEL"

        SQLCmd = "SELECT " & ftyp1.ToString & " FROM DECINV WHERE"
        FComp = C1DFromDate.Value
        TComp = C1DToDate.Value
        ' The date bounds are written into the SQL text through the SysFunc date formatting
        ' helpers, with a separate From variant for the lower bound; BETWEEN includes both ends.
        ' Customer and unit go in as parameters below.
        SQLCmd = SQLCmd.ToString & " (MVDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(FComp.Date) & _
        "' AND '" & SysFunc.RetDBDateFormatTime(TComp.Date) & "')"

        If CustId.ToString.Trim.Length > 0 Then
            SQLCmd = (SQLCmd.ToString & " AND CUST_ID = @CUST_ID")
            If UnitNo.ToString.Length > 0 Then
                SQLCmd = (SQLCmd.ToString & " AND UNITNO = @UNITNO")
            End If
        End If
        ' Sorting by date first makes the list read in expiry order, with records on the same date
        ' grouped by customer and then by decal.
        SQLCmd = SQLCmd.ToString & "  ORDER BY MVDATE, CUST_ID, DECAL"
        Try
            CDA = New VistaDB.Provider.VistaDBDataAdapter()
            CDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(SQLCmd.ToString, SysVar.TConn)
            ' Parameters are added under the same conditions that added their placeholders above,
            ' so the SQL text and the parameter list always match.
            If CustId.ToString.Trim.Length > 0 Then
                CDA.SelectCommand.Parameters.AddWithValue("@CUST_ID", CustId.ToString)
                If UnitNo.ToString.Length > 0 Then
                    CDA.SelectCommand.Parameters.AddWithValue("@UNITNO", UnitNo.ToString)
                End If
            End If
            CDA.Fill(CDS, "DECINV")
            CDA.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Decal Database Connection - SQL Error")
            ' On a query error an empty table is added so the loop below runs zero times and the
            ' report still builds, showing only the titles and TOTAL: 0.
            If Not CDS.Tables.Contains("DECINV") Then CDS.Tables.Add("DECINV")
        End Try

        Dim I As Integer
        Dim TCust As String
        For I = 0 To CDS.Tables("DECINV").Rows.Count - 1
            TCust = CDS.Tables("DECINV").Rows(I).Item("CUST_ID").ToString.Trim
            PrTotal += 1
            LblMsg.Text = "Processing MVI Expiry List for: " & TCust.ToString.Trim
            LblMsg.Refresh()
            ' A null expiry date leaves the first cell blank instead of formatting a null.
            If IsDBNull(CDS.Tables("DECINV").Rows(I).Item("MVDATE")) = False Then
                rtList.Cells(PrCount, 0).Text = Format(CDS.Tables("DECINV").Rows(I).Item("MVDATE"), "MMM dd, yyyy")
            End If
            rtList.Cells(PrCount, 1).Text = CDS.Tables("DECINV").Rows(I).Item("DECAL").ToString.Trim
            ' The customer name comes from a separate CUSTOMER lookup for each row, and the phone
            ' below needs another one, so each record costs two extra lookups.
            TCust = SysFunc.FillInSpace(TCust.ToString, 20)
            rtList.Cells(PrCount, 2).Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", TCust.ToString, "COMPANY", "").ToString.Trim
            rtList.Cells(PrCount, 3).Text = CDS.Tables("DECINV").Rows(I).Item("UNITNO").ToString.Trim
            rtList.Cells(PrCount, 4).Text = CDS.Tables("DECINV").Rows(I).Item("PLATENO").ToString.Trim
            rtList.Cells(PrCount, 5).Text = CDS.Tables("DECINV").Rows(I).Item("VEH_ID").ToString.Trim
            rtList.Cells(PrCount, 6).Text = CDS.Tables("DECINV").Rows(I).Item("REGNO").ToString.Trim
            rtList.Cells(PrCount, 7).Text = CDS.Tables("DECINV").Rows(I).Item("MAKE").ToString.Trim
            rtList.Cells(PrCount, 8).Text = CDS.Tables("DECINV").Rows(I).Item("MODEL").ToString.Trim
            If TCust.ToString.Length > 0 Then
                TCust = SysFunc.FillInSpace(TCust.ToString, 20)
                ' The phone number read from CUSTOMER is passed through ReturnPhoneFormat before
                ' it is shown.
                rtList.Cells(PrCount, 9).Text = SysFunc.ReturnPhoneFormat(DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", TCust.ToString, "PHONE", "").ToString)

            End If
            rtList.Rows(PrCount).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            PrCount += 1
        Next

        ' The total row spans all ten columns. Format with ###,###,##0 adds thousands separators
        ' and keeps a single 0 for an empty list, e.g. 1234 becomes 1,234.
        rtList.Cells(PrCount, 0).SpanCols = 10
        rtList.Cells(PrCount, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rtList.Cells(PrCount, 0).Text = "TOTAL: " + Format(PrTotal, "###,###,##0")

        'Set table-wide style attributes
        rtList.CellStyle.FontSize = 9
        rtList.CellStyle.Padding.All = "1mm"
        ' The border and grid lines are all 1pt black, so every cell is outlined the same way.
        rtList.Style.Borders.All = New LineDef("1pt", Color.Black)
        rtList.Style.GridLines.All = New LineDef("1pt", Color.Black)
        rtList.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        rtList.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

        ' The list becomes part of the document only here, after all rows and styles are set; the
        ' caller's Generate or Export then lays it out into pages.
        Pdoc.Body.Children.Add(rtList)
        CDS.Dispose()
        GC.Collect()
        ' Hides the progress label that the loop above kept updating with the current customer.
        LblMsg.Visible = False

    End Sub
End Class
