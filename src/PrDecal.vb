' Builds a printable MVI decal expiry list from the DECTAB table of the supplied DataSet and shows
' it in a modal preview. The constructor keeps the customer id and the table's default view. On
' load, the form fills the C1 document, generates it, previews it, clears it and returns OK. An
' empty customer id prints every row; otherwise only rows whose CUST_ID matches are printed.
' Option Compare Text makes the = string comparisons below case-insensitive.
Option Compare Text

Imports C1.C1Preview

Public Class PrDecal

    Dim cCustId As String
    ReadOnly dvDec As DataView
    Sub New(ByVal cCust As String, ByVal dsDecal As DataSet)
        InitializeComponent()
        cCustId = cCust.ToString
        dvDec = New DataView
        ' The DataView created above is replaced by the table's DefaultView, so rows come in that
        ' view's current order. The grouping loop only merges a customer's rows when they are
        ' adjacent.
        dvDec = dsDecal.Tables("DECTAB").DefaultView
    End Sub

    Private Sub PrDecal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Load has already cleared the document, so closing only releases it.
        cCustId = Nothing
        Pdoc.Dispose()
        GC.Collect()

    End Sub

    Private Sub PrDecal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The content must be built before Generate lays out the pages, and Clear runs only after
        ' the preview dialog returns.
        PrintMVExpiryList()
        Pdoc.Generate()
        Dim PrntView As New PreviewNew(Pdoc, "Print MVI Decal Expiry List", False)
        PrntView.ShowDialog(Me)
        PrntView.Dispose()
        Pdoc.Clear()
        DialogResult = DialogResult.OK

    End Sub

    Private Sub PrintMVExpiryList()

        Dim bAddRec As Boolean
        Dim cCDesc, cField As String
        Dim rtb As RenderTable
        Dim rt As RenderTable
        Dim nTotalMvi As Long = 0
        Dim nRentRow As Integer
        ' The id is padded to width 20 here, but every comparison below trims again, so the
        ' padding does not affect matching.
        cCustId = cCustId.ToString.Trim
        If cCustId.ToString.Length > 0 And cCustId.ToString.Length < 20 Then
            cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
        End If
        rtb = New RenderTable(Pdoc)
        rt = New RenderTable(Pdoc)


        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' Using the header table as PageHeader repeats it on every page, and C1 resolves the
        ' [PageNo] and [PageCount] tags at generation.
        Pdoc.PageLayout.PageHeader = rtb

        'company info and report info
        rtb.Cols(0).SizingMode = TableSizingModeEnum.Fixed
        rtb.Cols(1).SizingMode = TableSizingModeEnum.Fixed
        rtb.Cols(2).SizingMode = TableSizingModeEnum.Fixed
        rtb.Style.Spacing.Bottom = "2mm"


        rtb.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rtb.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rtb.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        rtb.Cells(0, 0).SpanCols = 3
        rtb.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rtb.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rtb.Cells(0, 0).Style.FontSize = 12
        rtb.Cells(0, 0).Style.FontBold = True
        rtb.Cells(0, 0).Style.FontUnderline = True

        rtb.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rtb.Cells(1, 0).Style.FontSize = 10
        rtb.Cells(1, 0).Style.FontBold = True

        rtb.Cells(1, 1).Text = "MVI Decal Expiry List"
        rtb.Cells(1, 1).Style.FontSize = 10
        rtb.Cells(1, 1).Style.FontBold = True


        rtb.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rtb.Cells(1, 2).Style.FontSize = 10
        rtb.Cells(1, 2).Style.FontBold = True


        ' Row 0 holds the column captions and is repeated at the top of each page.
        rt.RowGroups(0, 1).PageHeader = True

        rt.Cells(0, 0).Text = "Expiry Date"
        rt.Cells(0, 1).Text = "MVI Decal"
        rt.Cells(0, 2).Text = "VIN"
        rt.Cells(0, 3).Text = "REG. #"
        rt.Cells(0, 4).Text = "Unit #"
        rt.Cells(0, 5).Text = "Plate #"

        rt.Cols(0).Width = 0.9
        rt.Cols(1).Width = 1.1
        rt.Cols(2).Width = 1.8
        rt.Cols(3).Width = 1.5
        rt.Cols(4).Width = 1.1
        rt.Cols(5).Width = 1.1

        rt.Rows(0).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rt.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rt.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' nRentRow is the next free table row, since row 0 is taken by the captions.
        nRentRow = 1

        Dim i As Integer = 0
        Dim nLast As Integer = dvDec.Count - 1
        ' Each accepted row opens a group made of a spanned customer line, the consecutive rows
        ' with the same CUST_ID, and a grey separator. Rejected rows are skipped one at a time.
        ' With no filter and CUST_ID values A, A, B, rows 1 to 7 are filled, the total lands in
        ' row 8, and the count is 3.
        While i <= nLast
            bAddRec = False
            If cCustId.ToString.Trim.Length > 0 Then
                If dvDec(i).Item("CUST_ID").ToString.Trim = cCustId.ToString.Trim Then
                    bAddRec = True
                End If
            Else
                bAddRec = True
            End If
            If bAddRec Then
                cField = dvDec(i).Item("CUST_ID").ToString.Trim
                cField = SysFunc.FillInSpace(cField.ToString, 20)

                rt.Cells(nRentRow, 0).SpanCols = 6
                cCDesc = dvDec(i).Item("CUST_ID").ToString.Trim & "   " & dvDec(i).Item("COMPANY").ToString.Trim & "   "
                cCDesc = cCDesc.ToString & SysFunc.ReturnPhoneFormat(dvDec(i).Item("PHONE").ToString) & "  CELL #: " & SysFunc.ReturnPhoneFormat(dvDec(i).Item("CELLNO").ToString)
                cCDesc = cCDesc.ToString & "    FAX #: " & SysFunc.ReturnPhoneFormat(dvDec(i).Item("FAX").ToString)
                rt.Cells(nRentRow, 0).Text = cCDesc.ToString.Trim
                rt.Cells(nRentRow, 0).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                nRentRow += 1

                ' The inner loop also advances i, so the outer loop resumes at the first row of
                ' the next customer. The check on nLast stops it from reading past the last row.
                While dvDec(i).Item("CUST_ID").ToString.Trim = cField.ToString.Trim

                    nTotalMvi += 1
                    ' A null MVDATE leaves the Expiry Date cell empty while the row is still
                    ' counted.
                    If Not IsDBNull(dvDec(i).Item("MVDATE")) Then
                        rt.Cells(nRentRow, 0).Text = Format(dvDec(i).Item("MVDATE"), "MMM dd, yyyy")
                    End If

                    rt.Cells(nRentRow, 1).Text = dvDec(i).Item("DECALNO").ToString.Trim
                    rt.Cells(nRentRow, 2).Text = dvDec(i).Item("VEH_ID").ToString.Trim
                    rt.Cells(nRentRow, 3).Text = dvDec(i).Item("REGNO").ToString.Trim
                    rt.Cells(nRentRow, 4).Text = dvDec(i).Item("UNITNO").ToString.Trim
                    rt.Cells(nRentRow, 5).Text = dvDec(i).Item("PLATENO").ToString.Trim

                    rt.Rows(nRentRow).Style.Font = New Font("Times New Roman", 9, FontStyle.Regular)

                    nRentRow += 1
                    i += 1
                    If i > nLast Then Exit While

                End While

                rt.Cells(nRentRow, 0).SpanCols = 6
                rt.Cells(nRentRow, 0).Style.BackColor = Color.FromArgb(225, 225, 225)
                nRentRow += 1
            Else
                i += 1
                If i > nLast Then Exit While
            End If
        End While

        ' The total goes under the VIN column in the row after the last separator.
        rt.Cells(nRentRow, 2).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ' With this pattern, 1234 prints as "1,234" and a count of zero prints as "0".
        rt.Cells(nRentRow, 2).Text = "TOTAL: " & Format(nTotalMvi, "###,###,##0")

        rt.CellStyle.FontSize = 9

        rt.CellStyle.Padding.All = "1mm"
        rt.Style.Borders.All = New LineDef("1pt", Color.Black)
        rt.Style.GridLines.All = New LineDef("1pt", Drawing.Color.Black)
        rt.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        rt.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        Pdoc.Body.Children.Add(rt)
        GC.Collect()


    End Sub

End Class
