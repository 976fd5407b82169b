' Lists a part's invoice lines from INVPART dated on or after a chosen start date, and totals the
' quantity sold. The constructor stores the part number, and Load pads it to 20 characters and
' sets the date picker to 90 days ago. Load then calls OpenDatabases, which queries the table,
' binds the grid and writes the total label. Leaving the date picker runs the same query again. A
' mouse-up on the data area followed by a double-click, or Enter in the grid, opens a landscape
' print preview.
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
Imports C1.Win.C1Input

Public Class PartSaleHist
    Dim lDClick As Boolean
    Dim cPartNo As String

    Public Sub New(ByVal cPart As String)
        InitializeComponent()
        cPartNo = cPart.ToString.Trim
    End Sub

    Private Sub OpenDatabases()
        Dim lOpenAll As Boolean = True
        Dim Adapt As VistaDBDataAdapter
        Dim SSPlist As System.Data.DataSet
        ' This defaults to 90 days before today and is replaced by the picker's date whenever the
        ' picker holds a value.
        Dim dFromdate As Date = DateAdd(DateInterval.Day, -90, Now.Date)
        Dim cInvField As String = "INVOICE, DETID, QTY, EACH, INVDATE, COST, PARTNO"
        Dim nQty As Long
        Dim i As System.Int32

        SSPlist = New System.Data.DataSet
        If C1DFromDate.ValueIsDbNull = False Then
            dFromdate = C1DFromDate.Text.ToString
        End If
        nQty = 0
        ' The total is reset before querying, so a failed query shows 0 rather than the previous
        ' total.
        LblQty.Text = "Total Quantity Sold in List: " & nQty
        ' The success path and the catch both clear lOpenAll, so the body runs once per call.
        While lOpenAll
            Try
                Adapt = New VistaDBDataAdapter()
                ' The padded part number goes through PrepareStr and the date through
                ' RetDBFromDateFormatTime, and the date is compared as a quoted literal.
                Adapt.SelectCommand = New VistaDBCommand("SELECT " & cInvField.ToString & " FROM INVPART" & _
                                                         " WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString) & _
                                                         " AND INVDATE >= '" & SysFunc.RetDBFromDateFormatTime(dFromdate.Date) & _
                                                         "' ORDER BY PARTNO, INVDATE", SysVar.TConn)
                ' Each call fills a new DataSet, so rebinding replaces the earlier rows instead of
                ' appending to them.
                Adapt.Fill(SSPlist, "INVPART")
                DbGSHist.SetDataBinding(SSPlist, "INVPART", True)
                ' QTY is summed over the default view; rows with 3, 5 and 2 give 10.
                For i = 0 To SSPlist.Tables("INVPART").DefaultView.Count - 1
                    nQty += SSPlist.Tables("INVPART").DefaultView(i).Item("QTY")
                Next
                lOpenAll = False
                Adapt.Dispose()
            Catch myException As Exception
                MsgBox(myException.Message, MsgBoxStyle.Critical, "Part Sales Database Connection - SQL Error")
                lOpenAll = False
            End Try
        End While
        LblQty.Text = "Total Quantity Sold in List: " & nQty
    End Sub
    Private Sub PartSaleHist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        lDClick = False
        ' The fields are cleared when the form closes.
        cPartNo = Nothing
        GC.Collect()
    End Sub
    Private Sub PartSaleHist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter outside the grid moves focus like Tab, and suppressing the key stops any default
        ' Enter action.
        If e.KeyCode = Keys.Enter AndAlso Not DbGSHist.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub PartSaleHist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnPrint, "Print List displayed")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Part Sales History Screen")
        lDClick = False

        C1DFromDate.Value = DateAdd(DateInterval.Day, -90, Now.Date)
        ' The part number is padded to 20 characters before the first query, and later date
        ' changes reuse the padded value.
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        OpenDatabases()
        DbGSHist.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGSHist)
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' A negative bookmark means there is no current row, so an empty list never opens a
        ' preview.
        If DbGSHist.Bookmark >= 0 Then
            DbGSHist.PrintInfo.PageSettings.Landscape = True
            DbGSHist.PrintInfo.PageSettings.Margins.Left = 3
            DbGSHist.PrintInfo.PageSettings.Margins.Right = 3
            DbGSHist.PrintInfo.PageSettings.Margins.Top = 3
            DbGSHist.PrintInfo.PageSettings.Margins.Bottom = 3
            DbGSHist.PrintInfo.FillAreaWidth = PrintInfo.FillEmptyEnum.ExtendAll
            DbGSHist.PrintInfo.PrintPreview()
        End If
    End Sub
    Private Sub DbGSHist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGSHist.DoubleClick
        ' Only a double-click that follows a mouse-up on the data area prints. The flag is cleared
        ' afterwards, so each print needs a fresh click.
        If lDClick Then BtnPrint_Click(sender, e)
        lDClick = False
    End Sub
    Private Sub DbGSHist_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGSHist.FormatText
        Dim nInvNo As Long
        Dim cNoteStr As String = ""

        ' Column 5 turns the invoice number into company and customer id; a value of "1234" is
        ' looked up as "INVOICE:1234", and the cell is left blank when no match is found.
        If e.ColIndex = 5 Then
            nInvNo = Val(e.Value)
            If SysVar.TInvoiceTable.Find("INVOICE:" & nInvNo, "INVOICE_INVOICE", False, False) Then
                cNoteStr = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Company").ToString.Trim & "   " & DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim
            End If
            e.Value = cNoteStr.ToString
        End If
        If e.ColIndex = 8 Then
            ' Column 8 shows a 1-based row counter, so row 0 displays 1.
            e.Value = e.Row + 1
        End If
    End Sub
    Private Sub DbGSHist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGSHist.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnPrint_Click(sender, e)
        End If
    End Sub
    Private Sub DbGSHist_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGSHist.MouseUp
        If DbGSHist.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub C1DFromDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DFromDate.Validating
        ' The list and total refresh whenever the date control loses focus, even if the date is
        ' unchanged.
        OpenDatabases()
    End Sub

End Class
