' Builds a customer list report into the shared preview document Pdoc and shows it in a PreviewNew
' window, from either the Preview or the Print button. Both button handlers disable the buttons
' and call PrintCustList, which fills Pdoc with a page header table and a body table from a
' CUSTOMER query. They then call Generate, open PreviewNew, and Clear Pdoc so the next run starts
' from an empty document. The Active and Fleet boxes filter rows, the Detail box adds address
' lines, and the three sort boxes uncheck one another. Pdoc is disposed when the form closes.
Imports C1.C1Preview

Public Class PrCustList

    Private Sub PrCustList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' After disposal Pdoc cannot be generated again, so this runs only on close and not after
        ' each report.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrCustList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a Tab keystroke so it moves focus to the next control;
        ' SuppressKeyPress keeps the Enter itself from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrCustList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Customer List")
        ToolTip.SetToolTip(BtnPrint, "Print Customer List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Customer List")
        ToolTip.SetToolTip(ChkDetail, "Print Customer Detail. Multiple lines per customer")
        ToolTip.SetToolTip(ChkCustId, "Check - To Sort Report by Customer Code")
        ToolTip.SetToolTip(ChkName, "Check - To Sort Report by Customer Name")
        ToolTip.SetToolTip(ChkPhone, "Check - To Sort Report by Customer Telephone Number")
        ToolTip.SetToolTip(ChkActive, "Check - To print Active (Current) Customers only")
        ToolTip.SetToolTip(ChkFleet, "Check - To print Fleet Customers only")

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor
        ' The buttons stay disabled while the report is built so a second click cannot start
        ' another build on the same Pdoc.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        PrintCustList()

        Pdoc.Generate()
        Dim PrvContainer As New PreviewNew(Pdoc, "Print Customer List", False)
        PrvContainer.ShowDialog(Me)
        PrvContainer.Dispose()
        ' PrintCustList adds a new body table on every call, so without Clear each report would
        ' also contain the tables of earlier runs.
        Pdoc.Clear()
        GC.Collect()

        Me.Focus()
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

        Cursor.Current = Cursors.WaitCursor

        PrintCustList()

        Pdoc.Generate()
        ' This follows the same sequence as the preview path, but passes True to PreviewNew and
        ' opens it with Show instead of ShowDialog.
        Dim PrvConatiner As New PreviewNew(Pdoc, "Print Customer List", True)
        PrvConatiner.Show(Me)
        PrvConatiner.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()

        Cursor.Current = Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True

    End Sub

    Private Sub ChkCustId_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCustId.CheckedChanged
        ' Checking a sort box unchecks the other two, and their handlers do nothing because they
        ' now read False, so there is no loop; unchecking does nothing, so all three may end up
        ' clear and the query then has no ORDER BY.
        If ChkCustId.Checked Then
            ChkName.Checked = False
            ChkPhone.Checked = False
        End If
    End Sub

    Private Sub ChkName_CheckedChanged(sender As Object, e As EventArgs) Handles ChkName.CheckedChanged
        If ChkName.Checked Then
            ChkCustId.Checked = False
            ChkPhone.Checked = False
        End If
    End Sub

    Private Sub ChkPhone_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPhone.CheckedChanged
        If ChkPhone.Checked Then
            ChkCustId.Checked = False
            ChkName.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Fills Pdoc with two tables: rt becomes the page header, and rt1 holds one row per customer,
    ''' optional detail rows and a closing total, and is appended to the body.
    ''' </summary>
    Private Sub PrintCustList()

        Cursor.Current = Cursors.WaitCursor

        Dim iRow As Integer, lCustCount As Long, bUseEmail As Boolean, sCityData As String

        Dim rt As New RenderTable(Pdoc)
        Dim rt1 As New RenderTable(Pdoc)

        ' Margins are given as strings carrying their unit, so ".3in" means three tenths of an
        ' inch on each side.
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"

        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        'Header region starts here
        Pdoc.PageLayout.PageHeader = rt

        'Create 3 col Report Header Table
        rt.Cols(0).SizingMode = TableSizingModeEnum.Proportional
        rt.Cols(1).SizingMode = TableSizingModeEnum.Proportional
        rt.Cols(2).SizingMode = TableSizingModeEnum.Proportional
        rt.Style.Spacing.Bottom = "2mm"

        rt.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Near
        rt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Far

        'First Line
        rt.Cells(0, 0).SpanCols = 3
        ' The title row spans all three header columns, so its own centring overrides the left
        ' alignment set for column 0.
        rt.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cells(0, 0).Text = iClientName.ToString.Trim
        rt.Cells(0, 0).Style.FontSize = 12
        rt.Cells(0, 0).Style.FontBold = True
        rt.Cells(0, 0).Style.FontUnderline = True

        rt.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rt.Cells(1, 0).Style.FontSize = 10
        rt.Cells(1, 0).Style.FontBold = True

        If ChkFleet.Checked Then
            rt.Cells(1, 1).Text = "CUSTOMER LIST  - Fleet Customer List"
        Else
            rt.Cells(1, 1).Text = "CUSTOMER LIST"
        End If

        rt.Cells(1, 1).Style.FontSize = 10
        rt.Cells(1, 1).Style.FontBold = True

        ' The bracketed tags are filled in by the preview engine when the document is generated;
        ' because rt is the page header, each page shows its own number.
        rt.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rt.Cells(1, 2).Style.FontSize = 10
        rt.Cells(1, 2).Style.FontBold = True
        'Header Region End here

        'Table Starts Here

        rt1.Cells(0, 0).Text = "Customer Code"
        rt1.Cells(0, 1).Text = "Customer Name"
        rt1.Cells(0, 2).Text = "Telephone #"
        rt1.Cells(0, 3).Text = "Cellular #"
        rt1.Cells(0, 4).Text = "FAX #"
        rt1.Cells(0, 5).Text = "Contact"

        ' Marks row 0, a group of one row, as a table header so the column titles repeat at the
        ' top of every page the table spills onto.
        rt1.RowGroups(0, 1).PageHeader = True 'Repeat Header on all pages

        rt1.Cols(0).Width = 1.3
        rt1.Cols(1).Width = 2.3
        rt1.Cols(2).Width = 1
        rt1.Cols(3).Width = 1
        rt1.Cols(4).Width = 1
        rt1.Cols(5).Width = 1.9

        'Set Column Headers Style
        rt1.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rt1.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rt1.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rt1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' iRow is always the next empty table row; it advances once per main row and once per
        ' detail row, so it can run ahead of lCustCount.
        iRow = 1 'Row 0 is the header
        lCustCount = 0

        LblMsg.Visible = True
        LblMsg.Text = "Processing Customer..."
        LblMsg.Refresh()

        Dim ds As New DataSet

        Dim sSQL As String, sCust As String = "CUST_ID, COMPANY, PHONE, CELLNO, FAX, CONTACT, ADDR1, ADDR2, EMAIL, CITY, PROVINCE, POSTALCODE, ACTIVE, FLEETCUST"

        ' With Active and Fleet both checked the query gets "WHERE ACTIVE = True AND FLEETCUST =
        ' True"; with only Fleet checked it gets "WHERE FLEETCUST = True".
        sSQL = "SELECT " & sCust.ToString & " FROM CUSTOMER"

        If ChkActive.Checked Then
            sSQL += " WHERE ACTIVE = True"
            If ChkFleet.Checked Then
                sSQL += " AND FLEETCUST = True"
            End If
        Else
            If ChkFleet.Checked Then
                sSQL += " WHERE FLEETCUST = True"
            End If
        End If

        ' Only one ORDER BY is added, because the sort boxes keep at most one of themselves
        ' checked.
        If ChkCustId.Checked Then sSQL += " ORDER BY CUST_ID"
        If ChkName.Checked Then sSQL += " ORDER BY COMPANY"
        If ChkPhone.Checked Then sSQL += " ORDER BY PHONE"

        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter
            With da
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, TConn)
                .Fill(ds, "CUSTOMER")
                .Dispose()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Customer Database Connection - SQL Error")
            ' On failure an empty CUSTOMER table is added so the loop below runs zero times, and
            ' the report still prints its header and a total of 0.
            If Not ds.Tables.Contains("CUSTOMER") Then ds.Tables.Add("CUSTOMER")
        End Try

        For i As Integer = 0 To ds.Tables("CUSTOMER").Rows.Count - 1

            lCustCount = lCustCount + 1
            ' Refresh repaints the label at once, since the loop runs on the UI thread and the
            ' form would otherwise not redraw until it ends.
            LblMsg.Text = "Processing Customer: " & ds.Tables("CUSTOMER").Rows(i).Item("CUST_ID").ToString.Trim
            LblMsg.Refresh()

            rt1.Cells(iRow, 0).Text = ds.Tables("CUSTOMER").Rows(i).Item("CUST_ID").ToString.Trim
            rt1.Cells(iRow, 1).Text = ds.Tables("CUSTOMER").Rows(i).Item("COMPANY").ToString.Trim
            rt1.Cells(iRow, 2).Text = ReturnPhoneFormat(ds.Tables("CUSTOMER").Rows(i).Item("PHONE").ToString).ToString.Trim
            rt1.Cells(iRow, 3).Text = ReturnPhoneFormat(ds.Tables("CUSTOMER").Rows(i).Item("CELLNO").ToString).ToString.Trim
            rt1.Cells(iRow, 4).Text = ReturnPhoneFormat(ds.Tables("CUSTOMER").Rows(i).Item("FAX").ToString).ToString.Trim
            rt1.Cells(iRow, 5).Text = ds.Tables("CUSTOMER").Rows(i).Item("CONTACT").ToString.Trim
            rt1.Rows(iRow).Style.Font = New Font("Times New Roman", 9, FontStyle.Regular)
            iRow = iRow + 1

            ' Detail mode adds up to three rows under the name column: ADDR1, ADDR2 and the city
            ' line. The email goes in the Contact column of the first of these rows that is
            ' printed; for example, with ADDR1 empty and ADDR2 filled, it appears on the ADDR2
            ' row. If all three are empty, the email is not printed.
            If ChkDetail.Checked Then
                bUseEmail = False

                If ds.Tables("CUSTOMER").Rows(i).Item("ADDR1").ToString.Trim.Length > 0 Then
                    rt1.Cells(iRow, 1).Text = ds.Tables("CUSTOMER").Rows(i).Item("ADDR1").ToString.Trim
                    If ds.Tables("CUSTOMER").Rows(i).Item("EMAIL").ToString.Trim.Length > 0 Then
                        rt1.Cells(iRow, 5).Text = ds.Tables("CUSTOMER").Rows(i).Item("EMAIL").ToString.Trim
                        bUseEmail = True
                    End If
                    rt1.Rows(iRow).Style.Font = New Font("Times New Roman", 9, FontStyle.Regular)
                    iRow = iRow + 1
                End If

                If ds.Tables("CUSTOMER").Rows(i).Item("ADDR2").ToString.Trim.Length > 0 Then
                    rt1.Cells(iRow, 1).Text = ds.Tables("CUSTOMER").Rows(i).Item("ADDR2").ToString.Trim
                    If Not bUseEmail Then
                        If ds.Tables("CUSTOMER").Rows(i).Item("EMAIL").ToString.Trim.Length > 0 Then
                            rt1.Cells(iRow, 5).Text = ds.Tables("CUSTOMER").Rows(i).Item("EMAIL").ToString.Trim
                            bUseEmail = True
                        End If
                    End If
                    rt1.Rows(iRow).Style.Font = New Font("Times New Roman", 9, FontStyle.Regular)
                    iRow = iRow + 1
                End If

                ' The combined city, province and postal text is trimmed, and its row is skipped
                ' when nothing is left.
                sCityData = CityProv(ds.Tables("CUSTOMER").Rows(i).Item("CITY").ToString, ds.Tables("CUSTOMER").Rows(i).Item("PROVINCE").ToString, ds.Tables("CUSTOMER").Rows(i).Item("POSTALCODE").ToString)
                sCityData = sCityData.ToString.Trim
                If sCityData.ToString.Length > 0 Then
                    rt1.Cells(iRow, 1).Text = sCityData.ToString.Trim
                    If Not bUseEmail Then
                        If ds.Tables("CUSTOMER").Rows(i).Item("EMAIL").ToString.Trim.Length > 0 Then
                            rt1.Cells(iRow, 5).Text = ds.Tables("CUSTOMER").Rows(i).Item("EMAIL").ToString.Trim
                        End If
                    End If
                    rt1.Rows(iRow).Style.Font = New Font("Times New Roman", 9, FontStyle.Regular)
                    iRow = iRow + 1
                End If
            End If
        Next

        ' A grey spacer row spanning all six columns separates the customer rows from the total
        ' row below it.
        rt1.Cells(iRow, 0).SpanCols = 6
        rt1.Rows(iRow).Style.BackColor = Color.FromArgb(225, 225, 225)
        rt1.Cells(iRow, 0).Text = "  "

        iRow = iRow + 1
        rt1.Cells(iRow, 0).Text = " TOTAL:"
        ' The format groups thousands and always shows at least one digit: 1234 prints as "1,234"
        ' and 0 prints as "0".
        rt1.Cells(iRow, 1).Text = "Total Customers: " & Format(lCustCount, "###,###,##0")
        rt1.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        ' CellStyle applies to every cell of rt1; the font and padding set here sit under the
        ' fonts set explicitly on individual rows.
        rt1.CellStyle.FontSize = 9
        rt1.CellStyle.Padding.All = "1mm"

        rt1.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt1.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt1.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt1.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        ' Only rt1 goes into the body; rt reaches the pages through PageLayout.PageHeader.
        Pdoc.Body.Children.Add(rt1)

        ' The cells hold their own copies of the text strings, so the DataSet is no longer needed
        ' once the table is filled.
        ds.Dispose()

        LblMsg.Visible = False


    End Sub
End Class
