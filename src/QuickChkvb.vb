' This form takes one vendor payment and prints it as a cheque with two matching detail stubs,
' then shows a preview. Typing a vendor code, or choosing one in the lookup dialog, fills the
' payee and address boxes from the VENDOR table. The lookup dialog hands its choice back through
' SysVar.iStrData. The cheque button makes sure the layout file is in the data folder, then
' PrintCheque opens Pdoc, draws the cheque face with PrintChequeHeader and the two stub tables
' with PrintCheqDetail, closes the document and previews it. Pdoc is shared by the three print
' methods and reused on every print, so it is cleared before and after each one and disposed only
' when the form closes.
Imports C1.C1Report
Imports C1.C1Preview
Imports System.IO
Public Class QuickChkvb

    Private Sub LookVendor()

        ' The dialog's choice is read from SysVar.iStrData only when it returns OK. Resetting it
        ' first keeps a value left from an earlier lookup out of the vendor box.
        SysVar.iStrData = " "
        Dim Lk As New LookVend(TxtVendor.Text.ToString)
        If Lk.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' its result has been read.
        Lk.Dispose()

    End Sub

    Private Sub QuickChkvb_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc lives for the whole form because PrintCheque clears and refills it on each print,
        ' so the form's closing is the only place it is released.
        Pdoc.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control the way Tab does. Suppressing the key keeps the Enter
    ''' itself from reaching the focused control.
    ''' </summary>
    Private Sub QuickChkvb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub QuickChkvb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.TxtVendor, "Enter Vendor Code Payment for. Press F5 or Double Click to Search")
        ToolTip.SetToolTip(Me.TxtName, "Enter Vendor (Supplier) Name")
        ToolTip.SetToolTip(Me.TxtAddr1, "Enter Vendor Address Line 1")
        ToolTip.SetToolTip(Me.TxtAddr2, "Enter Vendor Address Line 2")
        ToolTip.SetToolTip(Me.TxtCity, "Enter Vendor Address - City")
        ToolTip.SetToolTip(Me.TxtProvince, "Enter Vendor Address - Province/State")
        ToolTip.SetToolTip(Me.TxtPostalCode, "Enter Vendor Address - Postal Code / Zip Code")
        ToolTip.SetToolTip(Me.C1DCheqDate, "Enter Date on the Cheque")
        ToolTip.SetToolTip(Me.C1DInvDate, "Enter Invoice Date")
        ToolTip.SetToolTip(Me.TxtInvoiceNum, "Enter Invoice Number")
        ToolTip.SetToolTip(Me.C1NAmount, "Enter Cheque Amount")
        ToolTip.SetToolTip(Me.BtnCheque, "Print Cheque")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Cheque")
        ' Upper case matches TxtVendor_Validating, which also uppercases the code before querying.
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        ' Both dates start at today and the amount at zero, so a cheque printed at once still has
        ' a date and a valid number.
        Me.C1DCheqDate.Value = Now
        Me.C1DInvDate.Value = Now
        Me.C1NAmount.Value = 0
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCheque.Click

        ' The template is copied from the program folder only when the data folder has no copy, so
        ' a copy already in the data folder is kept and used from then on.
        If File.Exists(SysVar.iDataFilePath & "CHEQ_JALDANIX.FLXR") = False Then
            File.Copy(Application.StartupPath & "\" & "CHEQ_JALDANIX.FLXR", SysVar.iDataFilePath & "CHEQ_JALDANIX.FLXR")
        End If

        Call PrintCheque()

    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown modally, setting DialogResult closes it and returns OK to the
        ' caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick

        LookVendor()

    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown

        ' F5 opens the same lookup as a double click; marking the key handled keeps the text box
        ' from acting on it.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
            Exit Sub
        End If

    End Sub

    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating

        Dim SrcText As String = TxtVendor.Text.ToString.Trim.ToUpper
        ' A blank code leaves the name and address boxes as they are and skips the query.
        If SrcText.ToString.Trim.Length <= 0 Then
            Exit Sub
        Else
            ' The trimmed, uppercased code goes through SysFunc.FillInSpace with 20 before it
            ' becomes the @VENDOR parameter.
            SrcText = SysFunc.FillInSpace(SrcText.ToString, 20)
        End If

        Dim dbOK As Boolean = True
        Dim ds As New DataSet

        Dim SQLStr As String = "SELECT VENDOR, NAME, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE " & _
                                "FROM VENDOR " & _
                                "WHERE VENDOR = @VENDOR"
        ' The query repeats until Fill succeeds or the user cancels, and each failure shows its
        ' message before retrying.
        While dbOK = True
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter()
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(SQLStr.ToString, SysVar.TConn)
                ' The code travels as a parameter value, so its text is never joined into the SQL
                ' string.
                da.SelectCommand.Parameters.AddWithValue("@VENDOR", SrcText.ToString)
                da.Fill(ds, "VENDOR")
                dbOK = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vendor Table Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ' Cancel leaves the form without changing the name or address boxes.
                    Exit Sub
                End If
            End Try
        End While

        ' With no matching row the loop never runs and the boxes keep whatever they held, such as
        ' the previous vendor's name. With several rows the last one wins.
        For Row As Integer = 0 To ds.Tables("VENDOR").Rows.Count - 1
            TxtName.Text = ds.Tables("VENDOR").Rows.Item(Row)("NAME").ToString.Trim
            TxtAddr1.Text = ds.Tables("VENDOR").Rows.Item(Row)("ADDR1").ToString.Trim
            TxtAddr2.Text = ds.Tables("VENDOR").Rows.Item(Row)("ADDR2").ToString.Trim
            TxtCity.Text = ds.Tables("VENDOR").Rows.Item(Row)("CITY").ToString.Trim
            TxtProvince.Text = ds.Tables("VENDOR").Rows.Item(Row)("PROVINCE").ToString.Trim
            TxtPostalCode.Text = ds.Tables("VENDOR").Rows.Item(Row)("POSTALCODE").ToString.Trim
        Next

    End Sub

#Region "Print Cheque"

    ''' <summary>
    ''' Pdoc must be cleared and given its margins and font before StartDoc. Everything between
    ''' StartDoc and EndDoc makes up one cheque page, and the preview needs the finished document.
    ''' </summary>
    Private Sub PrintCheque()

        Pdoc.Clear()
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.StartDoc()

        Call PrintChequeHeader()
        Call PrintCheqDetail()

        Pdoc.EndDoc()

        Dim Prv As New PreviewNew(Pdoc, "Print Cheque", True)
        Prv.ShowDialog(Me)
        Prv.Dispose()
        ' Clearing after the preview means the next print starts from an empty document.
        Pdoc.Clear()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' The layout report is loaded only to read where each field sits. Its text is blanked and it
    ''' is never rendered here; every value is drawn straight onto Pdoc at the field's position.
    ''' </summary>
    Private Sub PrintChequeHeader()

        Dim fnt As New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        Dim fntTypeF As New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        Dim DoLL As String, AMOUNT As Double, OurCheqDate As Date
        Dim RenderRow As Double, RenderCol As Double

        C1RepCheq = New C1.Win.FlexReport.C1FlexReport
        C1RepCheq.Load(SysVar.iDataFilePath & "CHEQ_JALDANIX.FLXR", "CHEQUE_DATE")
        CType(C1RepCheq.Fields("CHEQUEDATE"), C1.Win.FlexReport.TextField).Text = ""
        CType(C1RepCheq.Fields("WRITE_DOLL"), C1.Win.FlexReport.TextField).Text = ""
        CType(C1RepCheq.Fields("AMOUNT_NUM"), C1.Win.FlexReport.TextField).Text = ""
        CType(C1RepCheq.Fields("PAYEE"), C1.Win.FlexReport.TextField).Text = ""
        CType(C1RepCheq.Fields("ADDRESS1"), C1.Win.FlexReport.TextField).Text = ""
        CType(C1RepCheq.Fields("ADDRESS2"), C1.Win.FlexReport.TextField).Text = ""
        CType(C1RepCheq.Fields("CITYPROV"), C1.Win.FlexReport.TextField).Text = ""

        AMOUNT = CDbl(C1NAmount.Value)
        ' Words and figures both use this rounded value, so they agree; for example, 1234.567
        ' becomes 1234.57 in both.
        AMOUNT = Math.Round(AMOUNT, 2)
        ' An empty cheque date falls back to today's date.
        If C1DCheqDate.ValueIsDbNull = False Then
            OurCheqDate = CDate(C1DCheqDate.Value)
        Else
            OurCheqDate = Now.Date
        End If

        'Cheque Date
        Dim FBSharedTop As C1.Win.FlexReport.TextField
        FBSharedTop = CType(C1RepCheq.Fields("CHEQUEDATE"), C1.Win.FlexReport.TextField)
        ' Field positions are divided by 1440, the number of twips in an inch, after adding 575
        ' twips (about 0.4 in). For example, a Top of 1000 gives (1000 + 575) / 1440, about 1.09
        ' in.
        RenderRow = (FBSharedTop.Top + 575.0) / 1440.0
        RenderCol = (FBSharedTop.Left + 575.0) / 1440.0
        Pdoc.Style.Font = fntTypeF
        ' The last numbers are the width and height of the text box in inches: 2 by 0.2 for the
        ' date.
        Pdoc.RenderDirectText(RenderCol, RenderRow, Format(OurCheqDate.Date, "MMM dd, yyyy"), 2, 0.2, Pdoc.Style)

        Pdoc.Style.Font = fnt
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left

        'Amount in Words DoLL
        DoLL = DollText.Write_Num(AMOUNT).ToString.Trim
        FBSharedTop = CType(C1RepCheq.Fields("WRITE_DOLL"), C1.Win.FlexReport.TextField)
        RenderRow = (FBSharedTop.Top + 575.0) / 1440.0
        RenderCol = (FBSharedTop.Left + 575.0) / 1440.0
        ' The amount in words gets a 6.81 in wide box, the widest on the cheque.
        Pdoc.RenderDirectText(RenderCol, RenderRow, DoLL.ToString.Trim, 6.81, 0.2, Pdoc.Style)

        'The Amount Number
        Pdoc.Style.Font = fntTypeF
        FBSharedTop = CType(C1RepCheq.Fields("AMOUNT_NUM"), C1.Win.FlexReport.TextField)
        RenderRow = (FBSharedTop.Top + 575.0) / 1440.0
        RenderCol = (FBSharedTop.Left + 575.0) / 1440.0
        ' The pattern always shows two decimals and at least one digit before the point: 1234.5
        ' prints as 1,234.50 and 0 as 0.00.
        Pdoc.RenderDirectText(RenderCol, RenderRow, Format(AMOUNT, "###,###,##0.00"), 0.75, 0.2, Pdoc.Style)

        'Payee
        FBSharedTop = CType(C1RepCheq.Fields("PAYEE"), C1.Win.FlexReport.TextField)
        RenderRow = (FBSharedTop.Top + 575.0) / 1440.0
        RenderCol = (FBSharedTop.Left + 575.0) / 1440.0
        Pdoc.RenderDirectText(RenderCol, RenderRow, TxtName.Text.ToString.Trim, 2.78, 0.2, Pdoc.Style)

        'Print Address Line 1
        FBSharedTop = CType(C1RepCheq.Fields("ADDRESS1"), C1.Win.FlexReport.TextField)
        RenderRow = (FBSharedTop.Top + 575.0) / 1440.0
        RenderCol = (FBSharedTop.Left + 575.0) / 1440.0
        Pdoc.RenderDirectText(RenderCol, RenderRow, TxtAddr1.Text.ToString.Trim, 2.78, 0.2, Pdoc.Style)

        'Print Address Line 2
        Dim Prov As String
        ' The city, province and postal line is built once because either branch below prints it.
        Prov = SysFunc.CityProv(TxtCity.Text.ToString, TxtProvince.Text.ToString, TxtPostalCode.Text.ToString)
        ' With a second address line, the city line goes in the CITYPROV slot. Without one, it
        ' moves up into the ADDRESS2 slot, so no blank line is left between the address and the
        ' city.
        If TxtAddr2.Text.ToString.Trim.Length > 0 Then
            FBSharedTop = CType(C1RepCheq.Fields("ADDRESS2"), C1.Win.FlexReport.TextField)
            RenderRow = (FBSharedTop.Top + 575.0) / 1440.0
            RenderCol = (FBSharedTop.Left + 575.0) / 1440.0
            Pdoc.RenderDirectText(RenderCol, RenderRow, TxtAddr2.Text.ToString.Trim, 2.78, 0.2, Pdoc.Style)
            FBSharedTop = CType(C1RepCheq.Fields("CITYPROV"), C1.Win.FlexReport.TextField)
            RenderRow = (FBSharedTop.Top + 575.0) / 1440.0
            RenderCol = (FBSharedTop.Left + 575.0) / 1440.0
            Pdoc.RenderDirectText(RenderCol, RenderRow, Prov.ToString.Trim, 2.78, 0.2, Pdoc.Style)
        Else
            FBSharedTop = CType(C1RepCheq.Fields("ADDRESS2"), C1.Win.FlexReport.TextField)
            RenderRow = (FBSharedTop.Top + 575.0) / 1440.0
            RenderCol = (FBSharedTop.Left + 575.0) / 1440.0
            Pdoc.RenderDirectText(RenderCol, RenderRow, Prov.ToString.Trim, 2.78, 0.2, Pdoc.Style)
        End If

        fnt.Dispose()
        fntTypeF.Dispose()
        C1RepCheq.Dispose()

    End Sub

    ''' <summary>
    ''' The detail is built as two identical tables, one for each stub. Row 0 holds six headings, in
    ''' two sets of three columns. Row 1 spans all six columns with the payee, amount and cheque
    ''' date. Row 2 lists the single invoice in the left three columns.
    ''' </summary>
    Private Sub PrintCheqDetail()

        Dim CheqRTable As New RenderTable(Pdoc)
        Dim RevDate As String = ""
        CheqRTable.CellStyle.Padding.All = "1mm"
        CheqRTable.Style.FontSize = 9

        ' Rows 0 to 5 are marked as a page header group.
        CheqRTable.RowGroups(0, 6).Header = TableHeaderEnum.Page

        CheqRTable.Rows(0).Style.TextColor = Color.Black
        CheqRTable.Rows(0).Style.BackColor = Color.LightGray
        CheqRTable.Style.GridLines.All = LineDef.Default
        CheqRTable.Style.GridLines.Horz = LineDef.Default
        CheqRTable.Style.GridLines.Vert = LineDef.Default

        CheqRTable.Cells(0, 0).Text = "INVOICE #"
        CheqRTable.Cells(0, 1).Text = "INVOICE DATE"
        CheqRTable.Cells(0, 2).Text = "AMOUNT PAID"

        CheqRTable.Cells(0, 3).Text = "INVOICE #"
        CheqRTable.Cells(0, 4).Text = "INVOICE DATE"
        CheqRTable.Cells(0, 5).Text = "AMOUNT PAID"

        CheqRTable.Cols(2).SizingMode = TableSizingModeEnum.Auto
        CheqRTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        CheqRTable.Cols(5).SizingMode = TableSizingModeEnum.Auto
        CheqRTable.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        CheqRTable.Rows(0).Style.FontBold = True

        ' Despite its name, rowsPerChunk is only the current row index: 1 for the summary row,
        ' then 2 for the invoice row.
        Dim rowsPerChunk As Integer = 1
        RevDate = ""
        If C1DCheqDate.ValueIsDbNull = False Then
            RevDate = "Cheque Date: " & Format(Me.C1DCheqDate.Value, "MMM dd, yyyy")
        End If
        CheqRTable.Cells(rowsPerChunk, 0).SpanCols = 6
        ' For example, an amount of 1234.5 shows here as $1,234.50, followed by the cheque date
        ' when one is set.
        CheqRTable.Cells(rowsPerChunk, 0).Text = TxtName.Text.ToString.Trim & "      " & "Cheque Amount: " & Format(Me.C1NAmount.Value, "$###,###,##0.00") & "      " & RevDate.ToString.Trim
        rowsPerChunk = rowsPerChunk + 1

        'Render the Detail
        CheqRTable.Cells(rowsPerChunk, 0).Text = TxtInvoiceNum.Text.ToString.Trim
        ' An empty invoice date leaves its cell blank instead of printing a date.
        If C1DInvDate.ValueIsDbNull = False Then
            CheqRTable.Cells(rowsPerChunk, 1).Text = Format(Me.C1DInvDate.Value, "MMM dd, yyyy")
        End If
        CheqRTable.Cells(rowsPerChunk, 2).Text = Format(Me.C1NAmount.Value, "$###,###,##0.00")

        ' create table #2:
        Dim CheqRTable2 As New RenderTable(Pdoc)
        CheqRTable2.CellStyle.Padding.All = "1mm"
        CheqRTable2.Style.FontSize = 9

        CheqRTable2.RowGroups(0, 6).Header = TableHeaderEnum.Page

        CheqRTable2.Rows(0).Style.TextColor = Color.Black
        CheqRTable2.Rows(0).Style.BackColor = Color.LightGray
        CheqRTable2.Style.GridLines.All = LineDef.Default
        CheqRTable2.Style.GridLines.Horz = LineDef.Default
        CheqRTable2.Style.GridLines.Vert = LineDef.Default

        CheqRTable2.Cells(0, 0).Text = "INVOICE #"
        CheqRTable2.Cells(0, 1).Text = "INVOICE DATE"
        CheqRTable2.Cells(0, 2).Text = "AMOUNT PAID"

        CheqRTable2.Cells(0, 3).Text = "INVOICE #"
        CheqRTable2.Cells(0, 4).Text = "INVOICE DATE"
        CheqRTable2.Cells(0, 5).Text = "AMOUNT PAID"

        CheqRTable2.Cols(2).SizingMode = TableSizingModeEnum.Auto
        CheqRTable2.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        CheqRTable2.Cols(5).SizingMode = TableSizingModeEnum.Auto
        CheqRTable2.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        CheqRTable2.Rows(0).Style.FontBold = True


        rowsPerChunk = 1
        ' RevDate still holds the text from the first table, and the same test rebuilds the same
        ' text, so both stubs match.
        If C1DCheqDate.ValueIsDbNull = False Then
            RevDate = "Cheque Date: " & Format(Me.C1DCheqDate.Value, "MMM dd, yyyy")
        End If
        CheqRTable2.Cells(rowsPerChunk, 0).SpanCols = 6
        CheqRTable2.Cells(rowsPerChunk, 0).Text = TxtName.Text.ToString.Trim & "      " & "Cheque Amount: " & Format(Me.C1NAmount.Value, "$###,###,##0.00") & "      " & RevDate.ToString.Trim
        rowsPerChunk = rowsPerChunk + 1

        CheqRTable2.Cells(rowsPerChunk, 0).Text = TxtInvoiceNum.Text.ToString.Trim
        If C1DInvDate.ValueIsDbNull = False Then
            CheqRTable2.Cells(rowsPerChunk, 1).Text = Format(Me.C1DInvDate.Value, "MMM dd, yyyy")
        End If
        CheqRTable2.Cells(rowsPerChunk, 2).Text = Format(Me.C1NAmount.Value, "$###,###,##0.00")

        ' Both tables are placed 0.28 in from the left edge, at 3.9 in and 7.38 in from the top,
        ' clear of the cheque face drawn by PrintChequeHeader.
        Pdoc.RenderDirect(0.28, 3.9, CheqRTable)
        Pdoc.RenderDirect(0.28, 7.38, CheqRTable2)

    End Sub

#End Region

End Class
