' Builds a landscape vendor report in the form's Pdoc and shows it through a PreviewNew dialog,
' either for viewing or for printing. Both buttons follow the same order: PrintVendList fills the
' document, Pdoc.Generate lays out the pages, the dialog shows it, and Pdoc.Clear empties the
' document so the next click builds it again. PrintVendList reads every VENDOR row through the
' shared SysVar.TConn connection and writes one grid row per vendor. With the detail box checked,
' it also writes address rows. Two check boxes act as mutually exclusive sort choices that pick
' the ORDER BY clause.
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Engine
Imports VistaDB.Provider
Imports C1.C1Preview
Imports C1.Win.C1Input
Imports C1.Win.C1List
Public Class PrVendList
    ''' <summary>
    ''' Releases the report document when the form closes, then forces a collection so its objects
    ''' are reclaimed promptly.
    ''' </summary>
    Private Sub PrVendList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        System.GC.Collect()
    End Sub
    Private Sub PrVendList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then ' If Enter Key is pressed
            SendKeys.Send("{Tab}")        'then Move to Next Control (Tab)
            e.SuppressKeyPress = True                  ' Suppresses the beep
            e.Handled = True
        End If
    End Sub
    Private Sub PrVendList_Load(sender As Object, e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Vendor List")
        ToolTip.SetToolTip(BtnPrint, "Print Vendor List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Vendor List")
        ToolTip.SetToolTip(ChkDetail, "Print Vendor Detail. Multiple lines per Vendor")
        ToolTip.SetToolTip(ChkVendId, "Check - To Sort Report by Vendor Code")
        ToolTip.SetToolTip(ChkName, "Check - To Sort Report by Vendor Name")
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Setting DialogResult closes the form when it was shown as a dialog and hands OK back to the
    ''' caller.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' The buttons stay disabled while the report is built and shown, so a second click cannot
    ''' start another build on the same Pdoc. Generate must run after PrintVendList so the [PageNo]
    ''' and [PageCount] tags can be resolved.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        PrintVendList()
        Pdoc.Generate()  ' Generate the Document using code
        Dim pDialog As New PreviewNew(Pdoc, "Print Vendor List", False)
        pDialog.ShowDialog(Me)  'MODAL Display
        pDialog.Dispose()
        Pdoc.Clear()
        System.GC.Collect()
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Differs from preview only in passing True to PreviewNew and showing it non-modally. Focus
    ''' then returns to this form.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        PrintVendList()
        Pdoc.Generate()  ' Generate the Document using code
        Dim pDialog As New PreviewNew(Pdoc, "Print Vendor List", True)
        pDialog.Show(Me)  ' NON MODAL Display
        pDialog.Dispose()
        Pdoc.Clear()
        System.GC.Collect()
        Me.Focus()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub
    ''' <summary>
    ''' Unchecking the other box raises its handler, but that handler does nothing for an unchecked
    ''' box, so the two handlers never loop. Both boxes can still be left unchecked.
    ''' </summary>
    Private Sub ChkVendId_CheckedChanged(sender As Object, e As EventArgs) Handles ChkVendId.CheckedChanged
        If ChkVendId.Checked = True Then
            ChkName.Checked = False
        End If
    End Sub
    Private Sub ChkName_CheckedChanged(sender As Object, e As EventArgs) Handles ChkName.CheckedChanged
        If ChkName.Checked = True Then
            ChkVendId.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Lays out the page header and the vendor grid, fills the grid from the VENDOR table and
    ''' attaches it to the document body. It only builds content and leaves Generate to the caller.
    ''' </summary>
    Private Sub PrintVendList()
        Dim X As Int32
        Dim ddF As String
        Dim ddCount As Int64
        Dim ddHdr As New C1.C1Preview.RenderTable(Pdoc)
        Dim ddGrid As New C1.C1Preview.RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' The header table repeats on every page. Its three star-sized columns split the width
        ' equally.
        Pdoc.PageLayout.PageHeader = ddHdr
        ddHdr.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        ddHdr.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        ddHdr.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        ddHdr.Style.Spacing.Bottom = "2mm"
        ddHdr.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        ddHdr.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        ddHdr.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Row 0 spans all three columns, so the client name is centered across the page.
        ddHdr.Cells(0, 0).SpanCols = 3
        ddHdr.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        ddHdr.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim()
        ddHdr.Cells(0, 0).Style.FontSize = 12
        ddHdr.Cells(0, 0).Style.FontBold = True
        ddHdr.Cells(0, 0).Style.FontUnderline = True
        ddHdr.Cells(1, 0).Text = "Date: " + Format(Now.Date, "MMM dd, yyyy")
        ddHdr.Cells(1, 0).Style.FontSize = 10
        ddHdr.Cells(1, 0).Style.FontBold = True
        ddHdr.Cells(1, 1).Text = "VENDOR LIST"
        ddHdr.Cells(1, 1).Style.FontSize = 10
        ddHdr.Cells(1, 1).Style.FontBold = True
        ddHdr.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        ddHdr.Cells(1, 2).Style.FontSize = 10
        ddHdr.Cells(1, 2).Style.FontBold = True

        ' Marks grid row 0 as a repeating header, so the column titles appear again on each page
        ' the grid runs onto.
        ddGrid.RowGroups(0, 1).PageHeader = True
        ddGrid.Cells(0, 0).Text = "Vendor Code"
        ddGrid.Cells(0, 1).Text = "Vendor Name"
        ddGrid.Cells(0, 2).Text = "Telephone #"
        ddGrid.Cells(0, 3).Text = "Cellular #"
        ddGrid.Cells(0, 4).Text = "FAX #"
        ddGrid.Cells(0, 5).Text = "Contact"
        ddGrid.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ddGrid.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        ddGrid.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        ddGrid.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Column widths add up to 9.4, and the name column takes the largest share.
        ddGrid.Cols(0).Width = 1.4
        ddGrid.Cols(1).Width = 3.5
        ddGrid.Cols(2).Width = 1
        ddGrid.Cols(3).Width = 1
        ddGrid.Cols(4).Width = 1
        ddGrid.Cols(5).Width = 1.5
        ' X is the next free grid row and starts at 1 because row 0 holds the titles. ddCount
        ' counts vendors, not grid rows.
        X = 1
        ddCount = 0
        LblMsg.Visible = True
        LblMsg.Text = "Processing Vendor..."
        LblMsg.Refresh()
        Dim TblVendor As New DataSet
        Dim TblSQL As String = "SELECT * FROM VENDOR"
        ' The check box handlers keep at most one box checked, so at most one ORDER BY is
        ' appended. With neither box checked, the query has no ordering.
        If ChkVendId.Checked = True Then
            TblSQL = TblSQL.ToString + " ORDER BY VENDOR"
        End If
        If ChkName.Checked = True Then
            TblSQL = TblSQL.ToString + " ORDER BY NAME"
        End If
        Try
            Dim myAdapter As New VistaDBDataAdapter
            myAdapter.SelectCommand = New VistaDBCommand(TblSQL.ToString, SysVar.TConn)
            myAdapter.Fill(TblVendor, "VENDOR")
            myAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Vendor Database Connection - SQL Error")
            If Not TblVendor.Tables.Contains("VENDOR") Then TblVendor.Tables.Add("VENDOR")
        End Try
        For I As Int32 = 0 To TblVendor.Tables("VENDOR").Rows.Count - 1
            ddCount = ddCount + 1
            LblMsg.Text = "Processing Vendor: " + TblVendor.Tables("VENDOR").Rows(I)("VENDOR").ToString.Trim()
            LblMsg.Refresh()
            ddGrid.Cells(X, 0).Text = TblVendor.Tables("VENDOR").Rows(I)("VENDOR").ToString.Trim()
            ddGrid.Cells(X, 1).Text = TblVendor.Tables("VENDOR").Rows(I)("NAME").ToString.Trim()
            ddGrid.Cells(X, 2).Text = ReturnPhoneFormat(TblVendor.Tables("VENDOR").Rows(I)("PHONE").ToString).ToString.Trim()
            ddGrid.Cells(X, 3).Text = ReturnPhoneFormat(TblVendor.Tables("VENDOR").Rows(I)("CELLNO").ToString).ToString.Trim()
            ddGrid.Cells(X, 4).Text = ReturnPhoneFormat(TblVendor.Tables("VENDOR").Rows(I)("FAX").ToString).ToString.Trim()
            ddGrid.Cells(X, 5).Text = TblVendor.Tables("VENDOR").Rows(I)("CONTACT").ToString.Trim()
            ' In detail mode, the main vendor line is bold so it stands apart from the
            ' regular-weight address rows under it.
            If ChkDetail.Checked = True Then
                ddGrid.Rows(X).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            Else
                ddGrid.Rows(X).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            End If
            X = X + 1
            ' Detail rows fill only column 1, and each one is written only when its text is not
            ' blank. A vendor therefore takes 1 to 4 rows. For example, ADDR1 filled, ADDR2 blank
            ' and a non-blank city line give 3 rows.
            If ChkDetail.Checked = True Then
                If TblVendor.Tables("VENDOR").Rows(I)("ADDR1").ToString.Trim.Length > 0 Then
                    ddGrid.Cells(X, 1).Text = TblVendor.Tables("VENDOR").Rows(I)("ADDR1").ToString.Trim()
                    ddGrid.Rows(X).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    X = X + 1
                End If
                If TblVendor.Tables("VENDOR").Rows(I)("ADDR2").ToString.Trim.Length > 0 Then
                    ddGrid.Cells(X, 1).Text = TblVendor.Tables("VENDOR").Rows(I)("ADDR2").ToString.Trim()
                    ddGrid.Rows(X).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    X = X + 1
                End If
                ' The combined city line is trimmed and skipped when it comes back empty.
                ddF = CityProv(TblVendor.Tables("VENDOR").Rows(I)("CITY").ToString, TblVendor.Tables("VENDOR").Rows(I)("PROVINCE").ToString, TblVendor.Tables("VENDOR").Rows(I)("POSTALCODE").ToString)
                ddF = ddF.ToString.Trim
                If ddF.ToString.Length > 0 Then
                    ddGrid.Cells(X, 1).Text = ddF.ToString.Trim()
                    ddGrid.Rows(X).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    X = X + 1
                End If
            End If
        Next
        ' After the loop, X is the first unused row. A gray blank row, a total row and a closing
        ' gray row follow. For example, 2 vendors without detail fill rows 1 and 2, then use gray
        ' row 3, total row 4 and gray row 5.
        ddGrid.Rows(X).Style.BackColor = Color.FromArgb(225, 225, 225)
        ddGrid.Cells(X, 0).Text = " "
        X = X + 1
        ddGrid.Cells(X, 0).Text = " TOTAL:"
        ' The format puts group separators in larger counts and shows at least one digit. For
        ' example, 1234 gives "1,234" and 0 gives "0".
        ddGrid.Cells(X, 1).Text = "Total Vendors: " & Format(ddCount, "###,###,##0")
        ddGrid.Rows(X).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
        X = X + 1
        ddGrid.Rows(X).Style.BackColor = Color.FromArgb(225, 225, 225)
        ' These table-wide styles are set after filling, and they apply to every cell, including
        ' the rows already written.
        ddGrid.CellStyle.FontSize = 9
        ddGrid.CellStyle.Padding.All = "1mm"
        ddGrid.Style.Borders.All = New LineDef("1pt", Color.Black)
        ddGrid.Style.GridLines.All = New LineDef("1pt", Color.Black)
        ddGrid.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        ddGrid.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The grid only becomes part of the report here. The caller's Generate then paginates it.
        Pdoc.Body.Children.Add(ddGrid)
        ' The rows have all been copied into the grid, so the dataset is no longer needed, and the
        ' progress label is hidden.
        TblVendor.Dispose()
        LblMsg.Visible = False
    End Sub
End Class
