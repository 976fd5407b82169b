' Lists invoices whose summed TRANS totals are above 0.01 and no more than 1.00, and lets the user
' open one or reset its header's payment fields. Loading the form builds an empty in-memory INVBAL
' table in dsInv. The Load button fills it from a grouped VistaDB query on SysVar.TConn, adds each
' invoice's total and date from SysVar.TInvoiceTable, and binds it to the grid DbGPay. The Invoice
' and Fix buttons read the selected grid row's cells by position. CreateInvTable must run before
' LoadData or closing, because both use dsInv.
Imports C1.Win.C1TrueDBGrid
Imports VB = Microsoft.VisualBasic


Public Class FrmCheck
    ''' <summary>
    ''' Created by CreateInvTable, cleared and refilled by each LoadData, and disposed when the form
    ''' closes.
    ''' </summary>
    Dim dsInv As DataSet
    'EVENT PROCEDURES==========================================================================================================
    Private Sub FrmCheck_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CreateInvTable()
    End Sub
    Private Sub FrmCheck_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control like Tab, and suppressing the key stops the
        ' focused control from also handling Enter.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub FrmCheck_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        '----8 OCT 2015: S3513---Ver 6.2.0.1-------------------------------
        dsInv.Dispose()
        GC.Collect()

    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub
    Private Sub BtnLoad_Click(sender As Object, e As EventArgs) Handles BtnLoad.Click
        LoadData()
    End Sub
    Private Sub CreateInvTable()

        Dim TInvoiceTable As DataTable
        Dim InvBalTemp As DataColumn

        ' LoadData and the grid binding find this table by the name INVBAL.
        TInvoiceTable = New DataTable("INVBAL")
        InvBalTemp = New DataColumn
        With InvBalTemp
            .DataType = System.Type.GetType("System.Int64")
            .ColumnName = "INVOICE"
            ' ReadOnly only blocks changes after a row is added, so LoadData can still set INVOICE
            ' on a new row before adding it.
            .ReadOnly = True
            .Unique = False
        End With
        TInvoiceTable.Columns.Add(InvBalTemp)
        InvBalTemp = New DataColumn
        With InvBalTemp
            .DataType = System.Type.GetType("System.DateTime")
            .ColumnName = "INVDATE"
            .ReadOnly = False
            .Unique = False
        End With
        TInvoiceTable.Columns.Add(InvBalTemp)
        InvBalTemp = New DataColumn
        With InvBalTemp
            .DataType = System.Type.GetType("System.Double")
            .ColumnName = "TOTAL"
            .ReadOnly = False
            .Unique = False
        End With
        TInvoiceTable.Columns.Add(InvBalTemp)
        InvBalTemp = New DataColumn
        With InvBalTemp
            .DataType = System.Type.GetType("System.Double")
            .ColumnName = "OUTSTAND"
            .ReadOnly = False
            .Unique = False
        End With
        TInvoiceTable.Columns.Add(InvBalTemp)

        dsInv = New DataSet

        dsInv.Tables.Add(TInvoiceTable)

        InvBalTemp.Dispose()
    End Sub
    Private Sub BtnInvoice_Click(sender As Object, e As EventArgs) Handles BtnInvoice.Click
        Dim FormInv As FrmInvoice
        Dim Invoice As Long


        ' A negative Bookmark means the grid has no current row, so nothing opens.
        If DbGPay.Bookmark >= 0 Then
            ' Val turns the first cell's text into a number, and gives 0 if the text does not
            ' start with digits.
            Invoice = Val(DbGPay(DbGPay.Bookmark, 0).ToString)
            Cursor.Current = Cursors.WaitCursor
            FormInv = New FrmInvoice(Invoice)
            FormInv.ShowDialog(Me)
            FormInv.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub
    Private Sub DbGPay_FormatText(sender As Object, e As FormatTextEventArgs) Handles DbGPay.FormatText
        ' Column 4 shows a 1-based row number, so grid row 0 displays 1.
        If e.ColIndex = 4 Then
            e.Value = e.Row + 1
        End If
    End Sub
    'METHOD PROCEDURES=========================================================================================================
    Private Function LoadData() As Boolean
        Dim Invoice As Long
        Dim x As Integer
        Dim xTotal, xAmount As Double
        Dim TotPay As Integer
        Dim xBalDate As Date
        Dim xDataRow As DataRow
        Dim TransBal As Double
        Dim ValidBal As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        LoadData = False
        dsInv.Clear()
        Dim Done As Boolean
        Dim xDs As DataSet
        Dim xAdapter As VistaDB.Provider.VistaDBDataAdapter

        Done = True
        xDs = New DataSet
        Dim Sql As String
        ' HAVING keeps only small positive balances: a sum of 0.50 is kept, while 0.01 and 1.20
        ' are dropped. Grouping by CUST_ID as well means an invoice under two customers gives two
        ' rows.
        Sql = "SELECT CUST_ID, INVOICE, SUM(TOTAL) AS TOTBAL FROM TRANS GROUP BY CUST_ID, INVOICE " _
                & "HAVING SUM(TOTAL) > .01 AND SUM(TOTAL) <= 1.00"
        Sql = Sql.ToString & " ORDER BY INVOICE"
        ' The query repeats after each error until the fill succeeds or the user cancels.
        While Done = True
            ' Each attempt makes a fresh adapter, and Finally disposes it whether the fill worked
            ' or not. On Cancel the function returns False with dsInv already cleared.
            Try
                xAdapter = New VistaDB.Provider.VistaDBDataAdapter
                xAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(Sql.ToString, SysVar.TConn)
                xAdapter.Fill(xDs, "TRANS")
                Done = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    xDs.Dispose()
                    Cursor.Current = Cursors.Default
                    Exit Function
                End If
            Finally
                If xAdapter IsNot Nothing Then
                    If xAdapter.SelectCommand IsNot Nothing Then xAdapter.SelectCommand.Dispose()
                    xAdapter.Dispose()
                    xAdapter = Nothing
                End If
            End Try
        End While

        '-------8 OCT 2015: S3513--------ver 6.2.0.1------------------------------------------
        For x = 0 To xDs.Tables("TRANS").Rows.Count - 1
            ' These defaults stay in place when no header is found: today's date and a total of 0.
            xBalDate = Now.Date
            xTotal = 0
            ' TotPay is set to 1 on every pass, so the If below adds every query row.
            TotPay = 1
            TransBal = xDs.Tables("TRANS").Rows(x).Item("TOTBAL")
            Invoice = xDs.Tables("TRANS").Rows(x).Item("INVOICE")
            ' A successful Find leaves SysVar.TInvoiceTable on the matching header, which the
            ' reads below use.
            If SysVar.TInvoiceTable.Find("INVOICE:" & Invoice, "INVOICE_INVOICE", False, False) = True Then
                xTotal = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total")
                If Not SysVar.TInvoiceTable.Get("InvDate").IsNull Then
                    xBalDate = SysVar.TInvoiceTable.Get("InvDate").Value
                End If
            End If

            If TotPay Then
                xDataRow = dsInv.Tables("INVBAL").NewRow()
                xDataRow("INVOICE") = Invoice
                xDataRow("INVDATE") = xBalDate.Date
                xDataRow("TOTAL") = xTotal
                xDataRow("OUTSTAND") = TransBal
                dsInv.Tables("INVBAL").Rows.Add(xDataRow)
                xAmount += TransBal
                ValidBal = ValidBal + 1

            End If
        Next
        ' The table is bound only after all rows are added, so the grid refreshes once.
        DbGPay.SetDataBinding(dsInv, "INVBAL", True)
        DbGPay.Refresh()


        ' ValidBal counts the rows added, so zero means the query returned nothing.
        If ValidBal = 0 Then
            MsgBox("No Outstanding Invoices for Customer Selected", MsgBoxStyle.OkOnly, "Check for Outstanding Invoices")
            dsInv.Clear()
            DbGPay.Refresh()
        Else
            LoadData = True
        End If
        xDs.Dispose()

        Cursor.Current = Cursors.Default
        GC.Collect()

    End Function

    ''' <summary>
    ''' Sets Amt_Paid to the header Total minus the selected row's outstanding value, sets OutSTand
    ''' to that value and sets Status to DUE. For example, a Total of 100.00 and 0.40 outstanding
    ''' gives Amt_Paid 99.60.
    ''' </summary>
    Private Sub BtnFix_Click(sender As Object, e As EventArgs) Handles BtnFix.Click

        Dim Invoice As Long
        Dim Value As Double

        If DbGPay.Bookmark >= 0 Then
            If VB.MsgBox("Update Invoice Paid Status?", MsgBoxStyle.YesNo, "Update Invoice Payment Status") = vbYes Then
                ' Cell 3 supplies the outstanding amount and cell 0 the invoice number.
                Value = Val(DbGPay(DbGPay.Bookmark, 3))
                Invoice = Val(DbGPay(DbGPay.Bookmark, 0))
                If SysVar.TInvoiceTable.Find("INVOICE:" & Invoice, "INVOICE_INVOICE", False, False) = True Then
                    ' Fields are written only while the header is locked, and nothing changes if
                    ' the lock fails.
                    If DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") Then
                        Dim PrevPay As Double
                        PrevPay = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total")
                        PrevPay -= Value
                        ' Rounding to 2 places removes binary floating-point noise from the
                        ' subtraction before it is stored.
                        PrevPay = Math.Round(PrevPay, 2)
                        SysVar.TInvoiceTable.PutDouble("Amt_Paid", PrevPay)
                        SysVar.TInvoiceTable.PutDouble("OutSTand", Value)
                        SysVar.TInvoiceTable.PutString("Status", "DUE")
                        SysVar.TInvoiceTable.Post()
                        ' Post runs before Unlock, so the lock is held until the changes are
                        ' saved.
                        SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
                    End If
                End If
            End If
        End If
    End Sub
End Class
