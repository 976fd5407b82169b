' Shows the cost, sale and margin figures for one invoice. On load it moves the shared invoice
' table to the invoice number given to the constructor. It then works out three costs with
' separate queries: parts as cost times quantity, labour from employee hours and sublet subtotals.
' Each cost is set against the sale amounts read from that invoice record. Find must run before
' DisplayMarginDoll, because every sale figure comes from the current record.
Imports VistaDB.Provider
Public Class InvCost
  ''' <summary>
  ''' Set once in the constructor and joined into each query's WHERE clause as a plain number.
  ''' </summary>
  Private ReadOnly nInvoice As Long

  Public Sub New(ByVal nInv As Long)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    nInvoice = nInv
  End Sub

  Private Function GetInvPartTotals() As Double
    GetInvPartTotals = 0

    Dim Ds As New DataSet
    Dim i As Integer
    Dim T As Double

    ' Tech Data
    Dim TechSql As String

    TechSql = "SELECT INVOICE, QTY, COST FROM INVPART " &
                  "WHERE INVOICE = " & nInvoice

    Try
      Dim tda As New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(TechSql.ToString, SysVar.TConn)}
      tda.Fill(Ds, "INVPART")
      tda.Dispose()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Parts Database Connection - SQL Error")
      ' A failed query returns 0, so the margin shows the whole sale amount as profit.
      Return 0
    End Try

    For i = 0 To Ds.Tables("INVPART").Rows.Count - 1
      ' Each row adds cost times quantity; for example, cost 12.50 and quantity 4 add 50.00 to the
      ' total.
      T = CDbl(Ds.Tables("INVPART").Rows(i).Item("COST") * Ds.Tables("INVPART").Rows(i).Item("QTY"))
      GetInvPartTotals = GetInvPartTotals + T
    Next i
    Ds.Dispose()
  End Function

  Private Sub DisplayMarginDoll()
    Dim SaleAmt As Double, CostAmt As Double, PerAmt As Double, DiffAmt As Double
    Dim TotalAmt As Double

    'Show total cost of the parts
    Dim dPartCost As Double = GetInvPartTotals()

    'Now Get the Parts Total
    SaleAmt = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Parts")
    ' PerAmt keeps the parts sale as the divisor. A zero parts sale gives a Double infinity or NaN
    ' here, not an exception.
    PerAmt = SaleAmt
    LblPartCost.Text = Format(dPartCost, "$###,###,##0.00")
    DiffAmt = SaleAmt - dPartCost
    LblPartDiff.Text = Format(DiffAmt, "$###,###,##0.00")
    ' Turns the dollar difference into a fraction of the sale: with a sale of 200 and a cost of
    ' 150, 50 / 200 = 0.25, shown as 25.00%.
    DiffAmt = DiffAmt / PerAmt
    LblPartPercent.Text = Format(DiffAmt, "#,##0.00%")

    'Get the labour
    SaleAmt = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Labour")
    DiffAmt = SaleAmt
    TotalAmt = SaleAmt
    'Get Labour Cost 1st
    CostAmt = GetLabCostByInv()
    LblLabourCost.Text = Format(CostAmt, "$###,###,##0.00")
    Dim dSubLetAmt As Double = GetSubletAmt()
    LblSubLet.Text = Format(dSubLetAmt, "$###,###,##0.00")
    ' Sublet cost comes off the labour sale only, not the parts sale.
    DiffAmt = DiffAmt - CostAmt - dSubLetAmt
    LblLabourDiff.Text = Format(DiffAmt, "$###,###,##0.00")
    ' TotalAmt still holds the labour sale at this point, so this percent is against labour.
    DiffAmt = DiffAmt / TotalAmt
    LblLabourPercent.Text = Format(DiffAmt, "#,##0.00%")

    LblParts.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Parts"), "$###,###,##0.00")
    LblLabour.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Labour"), "$###,###,##0.00")
    LblSupplies.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Supplies"), "$###,###,##0.00")
    LblDisCount.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "DisCount"), "$###,###,##0.00")
    LblSubTot.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "SubTot"), "$###,###,##0.00")

    'Now Totals
    TotalAmt = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "SUBTOT")

    ' Total cost adds parts, sublet and labour cost, all read earlier in this method.
    CostAmt = dPartCost + dSubLetAmt + CostAmt
    LblTotalCost.Text = Format(CostAmt, "$###,###,##0.00")
    DiffAmt = TotalAmt - CostAmt
    LblInvDiff.Text = Format(DiffAmt, "$###,###,##0.00")
    DiffAmt = DiffAmt / TotalAmt
    LblInvPercent.Text = Format(DiffAmt, "#,##0.00%")
  End Sub

  Private Function GetLabCostByInv() As Double
    GetLabCostByInv = 0

    Dim Ds As New DataSet
    Dim i As Integer
    ' get hours
    Dim DivFields, DivSql As String

    DivFields = "INVOICE, TOTAL"
    DivSql = "SELECT " & DivFields.ToString & " FROM EMPHOURS" &
         " WHERE INVOICE = " & nInvoice

    Try
      Dim tda As New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(DivSql.ToString, SysVar.TConn)}
      tda.Fill(Ds, "EMPHOURS")
      tda.Dispose()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Tech Hours Database Connection - SQL Error")
      Return 0
    End Try

    For i = 0 To Ds.Tables("EMPHOURS").Rows.Count - 1
      ' Adds the stored TOTAL value of each hours row as it stands, with no rate applied.
      GetLabCostByInv = GetLabCostByInv + Ds.Tables("EMPHOURS").Rows(i).Item("TOTAL")
    Next i
    Ds.Dispose()

  End Function

  Private Function GetSubletAmt() As Double
    GetSubletAmt = 0

    Dim Ds As New DataSet
    Dim i As Integer

    Dim TechSql As String

    TechSql = "SELECT INVOICE, SUBTOTAL FROM SUBLET " &
              "WHERE INVOICE = " & nInvoice

    Try
      Dim tda As New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(TechSql.ToString, SysVar.TConn)}
      tda.Fill(Ds, "SUBLET")
      tda.Dispose()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Sublet Database Connection - SQL Error")
      Return 0
    End Try

    For i = 0 To Ds.Tables("SUBLET").Rows.Count - 1
      GetSubletAmt = GetSubletAmt + Ds.Tables("SUBLET").Rows(i).Item("SUBTOTAL")
    Next i
    Ds.Dispose()
  End Function

  Private Sub InvCost_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Moves the shared table to this invoice; every later GetDoubleData call reads from that
    ' record.
    SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False)
    DisplayMarginDoll()

    ' Changes the captions to the US spelling of labour.
    If SysFunc.RetIsItUS() Then
      LblLabCostCap.Text = "Labor Cost:"
      LblLabSaleCap.Text = "Labor:"
    End If
  End Sub

  Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
    ' Setting DialogResult on a modal form closes it.
    DialogResult = DialogResult.OK
  End Sub

  Private Sub InvCost_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    System.GC.Collect()
  End Sub
End Class
