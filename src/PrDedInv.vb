Option Compare Text
Imports C1.C1Preview
''' <summary>
''' Deductible invoice for an insurance claim invoice: the part of the repair the insured pays.
''' It bills the insured (or, with no insured on file, the invoice's customer) for the
''' deductible, plus the invoice's GST and PST when the invoice includes them in the deductible
''' (INCGST, INCPST) -- the same amount DedPay collects. Load builds the document and shows the
''' preview, like PrDocView.
''' </summary>
Public Class PrDedInv
    ''' <summary>
    ''' Invoice number passed to the constructor. It is used as the lookup key in Load and is
    ''' printed in the heading and on the deductible line.
    ''' </summary>
    Private ReadOnly nInvoice As Int64

    Public Sub New(ByVal nInv As Int64)
        InitializeComponent()
        nInvoice = nInv
    End Sub

    Private Sub PrDedInv_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Moves the shared invoice table to this invoice's record. MakeDocument and Field read
        ' whatever record is current, so this must come first. If no record matches, no preview is
        ' built, but the dialog still returns OK.
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) Then
            Cursor.Current = Cursors.WaitCursor
            MakeDocument()
            Pdoc.Generate()
            Dim Prvw As New PreviewNew(Pdoc, "Print Deductible Invoice", False)
            Prvw.ShowDialog(Me)
            Prvw.Dispose()
            ' Clears the document after the preview closes, so its content does not stay in Pdoc.
            Pdoc.Clear()
            Cursor.Current = Cursors.Default
        End If
        ' Set on both paths, so the caller gets OK whether or not the invoice was found.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Reads a text column from the invoice record that Load positioned, with surrounding spaces
    ''' removed.
    ''' </summary>
    Private Function Field(ByVal cName As String) As String
        Return DBFOpen.GetStrData(SysVar.TInvoiceTable, cName).ToString.Trim
    End Function

    ''' <summary>
    ''' Trims each argument, drops the blank ones and joins the rest with line breaks. For example,
    ''' ("12 Main St", "", " Unit 4 ") gives "12 Main St" and "Unit 4" on two lines.
    ''' </summary>
    Private Function JoinLines(ByVal ParamArray aLines() As String) As String
        Dim cRes As String = ""
        For Each cLine As String In aLines
            ' IIf returns Object, so ToString is needed before concatenating. The separator is
            ' added only after the first kept line, so there is no leading break.
            If cLine.Trim.Length > 0 Then cRes = cRes & IIf(cRes.Length > 0, vbCrLf, "").ToString & cLine.Trim
        Next
        Return cRes
    End Function

    Private Sub MakeDocument()
        Dim tInv As VistaDB.DDA.IVistaDBTable = SysVar.TInvoiceTable
        Dim dInvDate As Date = DBFOpen.GetDateData(tInv, "InvDate")
        Dim nDeduct As Double = DBFOpen.GetDoubleData(tInv, "Deductible")
        Dim nGst As Double = 0
        Dim nPst As Double = 0
        ' Each tax counts only when its include flag is set on the invoice. Otherwise it stays 0,
        ' which later skips its row on the amounts table.
        If DBFOpen.GetBooleanData(tInv, "IncGst") Then nGst = DBFOpen.GetDoubleData(tInv, "Gst")
        If DBFOpen.GetBooleanData(tInv, "IncPst") Then nPst = DBFOpen.GetDoubleData(tInv, "Pst")

        ' Empties the document before page settings and content are added, so nothing from an
        ' earlier build remains.
        Pdoc.Clear()
        Pdoc.PageLayout.PageSettings.Landscape = False
        Pdoc.PageLayout.PageSettings.LeftMargin = ".5in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".5in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".5in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".5in"

        ' Heading: company and its address on the left, the invoice particulars on the right.
        Dim rh As New RenderTable(Pdoc)
        ' The column widths add up to 7.5 here and in the amounts table (5.5 + 2), so both tables
        ' span the same width.
        rh.Cols(0).Width = 4.5
        rh.Cols(1).Width = 3
        rh.Cells(0, 0).Text = DBFOpen.ReturnSysValueString("COMPANY").ToString.Trim
        rh.Cells(0, 0).Style.FontSize = 14
        rh.Cells(0, 0).Style.FontBold = True
        rh.Cells(1, 0).Text = JoinLines(DBFOpen.ReturnSysValueString("ADDR1").ToString, DBFOpen.ReturnSysValueString("ADDR2").ToString,
                                        SysFunc.CityProv(DBFOpen.ReturnSysValueString("CITY").ToString, DBFOpen.ReturnSysValueString("PROVINCE").ToString, "").ToString & "  " &
                                        DBFOpen.ReturnSysValueString("POSTALCODE").ToString)
        rh.Cells(0, 1).Text = "DEDUCTIBLE INVOICE"
        rh.Cells(0, 1).Style.FontSize = 14
        rh.Cells(0, 1).Style.FontBold = True
        ' The claim line is an empty string when ClaimNo is blank, and JoinLines then leaves it
        ' out.
        rh.Cells(1, 1).Text = JoinLines("Invoice #: " & nInvoice, "Date: " & Format(dInvDate, "MMM dd, yyyy"),
                                        IIf(Field("ClaimNo").Length > 0, "Claim #: " & Field("ClaimNo"), "").ToString)
        ' Row 2 is an 8mm spacer between the invoice particulars and the Bill To row.
        rh.Rows(2).Height = "8mm"
        rh.Cells(2, 0).Text = " "

        ' Bill to the insured; without one, the customer on the invoice.
        Dim cBillTo As String
        ' A blank Insured field switches the billing block to the invoice's company and address,
        ' without a phone line.
        If Field("Insured").Length > 0 Then
            cBillTo = JoinLines(Field("Insured"), Field("InsAddr1"), Field("InsAddr2"),
                                SysFunc.CityProv(Field("InsCity"), Field("InsProvince"), "").ToString & "  " & Field("InsPostalCode"),
                                IIf(Field("InsPhone").Length > 0, "Tel: " & SysFunc.ReturnPhoneFormat(Field("InsPhone")).ToString, "").ToString)
        Else
            cBillTo = JoinLines(Field("Company"), Field("Addr1"), Field("Addr2"),
                                SysFunc.CityProv(Field("City"), Field("Province"), "").ToString & "  " & Field("PostalCode"))
        End If
        rh.Cells(3, 0).Text = "Bill To:" & vbCrLf & cBillTo
        ' The Vehicle line always prints because its label keeps it non-blank. The Unit, Plate and
        ' VIN lines drop out when their fields are blank.
        rh.Cells(3, 1).Text = JoinLines("Vehicle: " & DBFOpen.GetInt32Data(tInv, "Year") & " " & Field("Make") & " " & Field("Model"),
                                        IIf(Field("UnitNo").Length > 0, "Unit #: " & Field("UnitNo"), "").ToString,
                                        IIf(Field("PlateNo").Length > 0, "Plate #: " & Field("PlateNo"), "").ToString,
                                        IIf(Field("Veh_Id").Length > 0, "VIN: " & Field("Veh_Id"), "").ToString)
        rh.Style.Spacing.Bottom = "8mm"
        Pdoc.Body.Children.Add(rh)

        ' Amounts.
        Dim rt As New RenderTable(Pdoc)
        rt.Cols(0).Width = 5.5
        rt.Cols(1).Width = 2
        rt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
        rt.Style.GridLines.Horz = New LineDef("0.5pt", Color.Gray)
        rt.Rows(0).Style.Font = New Font("Arial", 10, FontStyle.Bold)
        rt.Cells(0, 0).Text = "DESCRIPTION"
        rt.Cells(0, 1).Text = "AMOUNT"
        ' Next row to fill. Because the tax rows are optional, the total lands on row 2, 3 or 4.
        Dim nRow As Integer = 1
        rt.Cells(nRow, 0).Text = "Insurance Deductible on Invoice # " & nInvoice
        ' For example, 1234.5 is printed as "$1,234.50".
        rt.Cells(nRow, 1).Text = Format(nDeduct, "$###,###,##0.00")
        If nGst <> 0 Then
            nRow += 1
            ' The GST label text comes from SysFunc.GetTaxText, selected by the invoice date.
            rt.Cells(nRow, 0).Text = SysFunc.GetTaxText("GST", dInvDate).ToString.Trim
            rt.Cells(nRow, 1).Text = Format(nGst, "$###,###,##0.00")
        End If
        If nPst <> 0 Then
            nRow += 1
            ' Uses the configured PST label, or "PST" when that label is blank.
            rt.Cells(nRow, 0).Text = IIf(SysVar.iPstText.ToString.Trim.Length > 0, SysVar.iPstText.ToString.Trim, "PST").ToString
            rt.Cells(nRow, 1).Text = Format(nPst, "$###,###,##0.00")
        End If
        nRow += 1
        rt.Cells(nRow, 0).Text = "TOTAL DEDUCTIBLE DUE"
        ' The sum is rounded to cents. For example, a 500 deductible with 25 GST and no PST puts
        ' "$525.00" on row 3.
        rt.Cells(nRow, 1).Text = Format(Math.Round(nDeduct + nGst + nPst, 2), "$###,###,##0.00")
        rt.Rows(nRow).Style.Font = New Font("Arial", 10, FontStyle.Bold)
        Pdoc.Body.Children.Add(rt)
    End Sub
End Class
