' Builds a landscape decal list for one order number and shows it in a print preview. The
' constructor keeps the trimmed order number. The Load handler clears the document and calls
' PrintDecList to fill it. It then generates the document and shows it in a modal PreviewNew
' dialog before clearing it again. PrintDecList builds a repeating page header with the purchase
' date from DECPURCH. It also builds a body table of DECINV rows for the order, sorted by decal,
' with each customer id resolved to a company name through DBFOpen.
Imports VB = Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.DDA
Imports C1.C1Preview
Public Class PrDecOrd
    ''' <summary>
    ''' Holds the trimmed order number from the constructor. PrintDecList overwrites it with the
    ''' 20-character padded form, and both lookups use that padded value.
    ''' </summary>
    Dim cOrderNum As String

    Public Sub New(ByVal cOrd As String)
        InitializeComponent()

        cOrderNum = cOrd.ToString.Trim
    End Sub
    Private Sub PrDecOrd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cOrderNum = Nothing

        ' The preview dialog has already closed by now, because ShowDialog inside Load is modal.
        ' Disposing Pdoc here releases the document once the form goes away.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The whole report runs inside Load. If this form is itself shown with ShowDialog, setting
    ''' DialogResult at the end closes it as soon as the preview is dismissed.
    ''' </summary>
    Private Sub PrDecOrd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---Start of Prg
        Pdoc.Clear()
        PrintDecList()
        ' Generate must come after PrintDecList so the pages, and the page tags in the header, are
        ' laid out before the preview shows them.
        Pdoc.Generate()

        Dim f As PreviewNew = New PreviewNew(Pdoc, "Print MVI Decal List by Order Number", False)
        f.ShowDialog(Me)
        f.Dispose()

        Pdoc.Clear()

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub PrintDecList()
        Dim xRec As Integer
        Dim xCounter As Integer = 0
        Dim RecIDObj As IVistaDBTable
        Dim cCustId As String
        Dim cHead As String

        ' myHeader is attached below as the page header, so it repeats on every page. myDecalTable
        ' becomes the body content.
        Dim myHeader As RenderTable = New RenderTable(Pdoc)
        Dim myDecalTable As RenderTable = New RenderTable(Pdoc)

        '--------------------------- Start of Printing ---------------------
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"

        Pdoc.PageLayout.PageHeader = myHeader
        ' Three star-sized columns share the header width equally. Row 0 spans all three for the
        ' client name.
        myHeader.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        myHeader.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        myHeader.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        myHeader.Style.Spacing.Bottom = New C1.C1Preview.Unit("2mm")
        myHeader.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near
        myHeader.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        myHeader.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        myHeader.Cells(0, 0).SpanCols = 3
        myHeader.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        myHeader.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        myHeader.Cells(0, 0).Style.FontSize = 12
        myHeader.Cells(0, 0).Style.FontBold = True
        myHeader.Cells(0, 0).Style.FontUnderline = True
        myHeader.Cells(1, 0).Text = "Date: " & VB.Format(Now.Date, "MMM dd, yyyy")
        myHeader.Cells(1, 0).Style.FontSize = 10
        myHeader.Cells(1, 0).Style.FontBold = True

        '---Add Purchase date
        RecIDObj = DBFOpen.OpenOneFile("DECPURCH")
        ' Padded to 20 characters with FillInSpace. The trimmed copy in cHead is what the header
        ' shows.
        cOrderNum = FillInSpace(cOrderNum.ToString, 20)
        cHead = cOrderNum.ToString.Trim
        ' Searches the DECPURCH_ORDERNUM index with a key built from PrepareStr. If no record
        ' matches, or PurchDate is null, the header shows only the order number. Otherwise it
        ' appends two spaces, "Purchase Date:" and the date in MMM dd, yyyy form.
        If RecIDObj.Find("ORDERNUM:" & PrepareStr(cOrderNum.ToString), "DECPURCH_ORDERNUM", False, False) Then
            If RecIDObj.Get("PurchDate").IsNull <> True Then cHead = cHead.ToString.Trim & "  Purchase Date: " & VB.Format(RecIDObj.Get("PurchDate").Value, "MMM dd, yyyy")
        End If

        ' The table handle is closed and disposed before the SQL query runs.
        RecIDObj.Close()
        RecIDObj.Dispose()

        myHeader.Cells(1, 1).Text = "MVI DECAL LIST BY ORDER NUMBER: " & cHead.ToString.Trim
        myHeader.Cells(1, 1).Style.FontSize = 10
        myHeader.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are page tags that the preview library fills in when the
        ' document is generated.
        myHeader.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        myHeader.Cells(1, 2).Style.FontSize = 10
        myHeader.Cells(1, 2).Style.FontBold = True

        ' Marks row 0 as a table page header, so the column titles repeat on each page the table
        ' spans.
        myDecalTable.RowGroups(0, 1).PageHeader = True
        myDecalTable.Cells(0, 0).Text = "MVI DECAL #"
        myDecalTable.Cells(0, 1).Text = "INS. DATE"
        myDecalTable.Cells(0, 2).Text = "EXPIRY DATE"
        myDecalTable.Cells(0, 3).Text = "REGISTRATION #"
        myDecalTable.Cells(0, 4).Text = "PLATE #"
        myDecalTable.Cells(0, 5).Text = "OWNER"
        myDecalTable.Cells(0, 6).Text = "VIN"
        myDecalTable.Cells(0, 7).Text = "CONFIRM. #"

        myDecalTable.Cols(0).Width = 1
        myDecalTable.Cols(1).Width = 1
        myDecalTable.Cols(2).Width = 1
        myDecalTable.Cols(3).Width = 1.4
        myDecalTable.Cols(4).Width = 0.9
        myDecalTable.Cols(5).Width = 2.2
        myDecalTable.Cols(6).Width = 1.5
        myDecalTable.Cols(7).Width = 1.3


        myDecalTable.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        myDecalTable.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Bottom
        myDecalTable.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center

        myDecalTable.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

        ' Data starts at table row 1 because row 0 holds the column titles, so query row n lands
        ' in table row n+1.
        xRec = 1
        Dim dsData As DataSet
        Dim cSqlString As String
        dsData = New DataSet
        cSqlString = "ORDERNUM, DECAL, INSDATE, MVDATE, REGNO, PLATENO, CUST_ID, VEH_ID, CONFIRMATION"
        Dim strSQL As String = "SELECT " & cSqlString.ToString & " FROM DECINV" & " WHERE ORDERNUM = @ORDERNUM" & " ORDER BY DECAL"
        Dim xRow As Integer

        ' If the query fails, a message is shown and an empty DECINV table is added. The loop
        ' below then runs zero times, and the report still prints with a total of 0.
        Try
            Dim dAdapter As VistaDB.Provider.VistaDBDataAdapter = New VistaDB.Provider.VistaDBDataAdapter
            dAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(strSQL.ToString, SysVar.TConn)
            dAdapter.SelectCommand.Parameters.AddWithValue("@ORDERNUM", cOrderNum.ToString)
            dAdapter.Fill(dsData, "DECINV")
            dAdapter.Dispose()
        Catch SQLexcept As Exception
            VB.MsgBox(SQLexcept.Message, vbCritical, "Decal Inventory Database Connection - SQL Error")
            If Not dsData.Tables.Contains("DECINV") Then dsData.Tables.Add("DECINV")
        End Try

        For xRow = 0 To dsData.Tables("DECINV").Rows.Count - 1
            myDecalTable.Cells(xRec, 0).Text = dsData.Tables("DECINV").Rows(xRow).Item("DECAL").ToString.Trim

            ' A null date leaves its cell empty instead of formatting it.
            If Not (IsDBNull(dsData.Tables("DECINV").Rows(xRow).Item("INSDATE"))) Then
                myDecalTable.Cells(xRec, 1).Text = VB.Format(dsData.Tables("DECINV").Rows(xRow).Item("INSDATE"), "MMM dd, yyyy")
            End If

            If Not (IsDBNull(dsData.Tables("DECINV").Rows(xRow).Item("MVDATE"))) Then
                myDecalTable.Cells(xRec, 2).Text = VB.Format(dsData.Tables("DECINV").Rows(xRow).Item("MVDATE"), "MMM dd, yyyy")
            End If

            myDecalTable.Cells(xRec, 3).Text = dsData.Tables("DECINV").Rows(xRow).Item("REGNO").ToString.Trim
            myDecalTable.Cells(xRec, 4).Text = dsData.Tables("DECINV").Rows(xRow).Item("PLATENO").ToString.Trim

            cCustId = dsData.Tables("DECINV").Rows(xRow).Item("CUST_ID").ToString.Trim
            ' The customer id is padded to 20 characters before looking up COMPANY in the CUSTOMER
            ' table, matching how the order number is padded.
            cCustId = FillInSpace(cCustId.ToString, 20)
            myDecalTable.Cells(xRec, 5).Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString, "COMPANY", "").ToString.Trim

            myDecalTable.Cells(xRec, 6).Text = dsData.Tables("DECINV").Rows(xRow).Item("VEH_ID").ToString.Trim
            myDecalTable.Cells(xRec, 7).Text = dsData.Tables("DECINV").Rows(xRow).Item("CONFIRMATION").ToString.Trim

            myDecalTable.Rows(xRec).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            xRec = xRec + 1
            xCounter = xCounter + 1

        Next

        dsData.Dispose()

        ' After the loop, row xRec is left blank and spans all eight columns as a separator. For
        ' example, three decals fill rows 1 to 3, row 4 is blank and row 5 reads "TOTAL: 3". With
        ' no rows, row 1 is blank and row 2 reads "TOTAL: 0".
        myDecalTable.Cells(xRec, 0).SpanCols = 8

        xRec = xRec + 1

        myDecalTable.Cells(xRec, 0).SpanCols = 2
        myDecalTable.Cells(xRec, 0).Text = "TOTAL: " & xCounter

        myDecalTable.Rows(xRec).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ' These styles are set after the cells are filled and apply to the whole table, giving
        ' every cell 1pt black borders and grid lines.
        myDecalTable.CellStyle.FontSize = 9
        myDecalTable.CellStyle.Padding.All = "1mm"
        myDecalTable.Style.Borders.All = New LineDef("1pt", System.Drawing.Color.Black)
        myDecalTable.Style.GridLines.All = New LineDef("1pt", System.Drawing.Color.Black)
        myDecalTable.Style.GridLines.Horz = New LineDef("1pt", System.Drawing.Color.Black)
        myDecalTable.Style.GridLines.Vert = New LineDef("1pt", System.Drawing.Color.Black)

        ' Adds the table to the body. Generate in Load then lays it out across pages.
        Pdoc.Body.Children.Add(myDecalTable)

    End Sub


End Class
