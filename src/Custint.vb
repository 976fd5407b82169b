' Charges overdue interest on one customer's unpaid invoices. Saving queries the customer's
' closed, due, non-void, non-bad-debt invoices and positions SysVar.TInvoiceTable on each one. For
' each invoice, CalcInt finds the last date interest was charged and adds an INTEREST row covering
' the whole months since then. PostInterest then rebuilds the invoice total and balance from the
' sum of that invoice's INTEREST rows and copies the figures to the matching TRANS row. Every step
' reads the current row of SysVar.TInvoiceTable, and TCHARGESTable exists only between Load and
' FormClosing.
Option Compare Text
Option Explicit On

Imports VistaDB.Provider
Imports C1.Win
Imports C1.Win.C1Input
Imports C1.Win.FlexReport

Public Class CustInt
    Private cCustId As String
    ''' <summary>
    ''' Holds the notes as typed before the run, so each invoice's note is built from the same base
    ''' text.
    ''' </summary>
    Private cNotes As String = ""
    ''' <summary>
    ''' Cursor on the INTEREST table. GetLastIntDate moves it and CalcInt inserts through it.
    ''' </summary>
    Private TCHARGESTable As VistaDB.DDA.IVistaDBTable
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Load and Save call cCustId.ToString, so both rely on the code stored here.
    ''' </summary>
    Friend Sub New(ByVal cCode As String)
        Me.New()
        Me.cCustId = cCode.ToString
    End Sub
    ''' <summary>
    ''' Sums AMOUNT over every INTEREST row of the invoice and rounds to cents. CalcInt posts its
    ''' new row before calling here, so that row is included.
    ''' </summary>
    Private Function TotalInterestCharged(ByVal nInv As Long) As Double
        Dim cSQLCmd As String
        Dim nTotal As Double = 0, nLoop As Integer
        Dim bText As Boolean = True
        Dim ds As New DataSet
        cSQLCmd = "SELECT INVOICE, AMOUNT FROM INTEREST WHERE " _
        & "INVOICE = " & CStr(nInv)
        ' Retries until the query succeeds or the user cancels. Each failure shows a message and
        ' offers to run the query again; cancelling keeps the interest stored on the invoice.
        While bText = True
            Try
                Dim TCharges As New VistaDBDataAdapter
                TCharges.SelectCommand = New VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
                TCharges.Fill(ds, "INTEREST")
                bText = False
                TCharges.Dispose()
            Catch Ex As Exception
                If MsgBox(Ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Overdue Interest Database Connection - SQL Error") = MsgBoxResult.Cancel Then Return GetDoubleData(SysVar.TInvoiceTable, "Interest")
            End Try
        End While
        ' An invoice with no INTEREST rows totals 0.
        For nLoop = 0 To ds.Tables("INTEREST").Rows.Count - 1
            nTotal += ds.Tables("INTEREST").Rows.Item(nLoop).Item("AMOUNT")
        Next nLoop
        ds.Dispose()
        TotalInterestCharged = Math.Round(nTotal, 2)
    End Function
    ''' <summary>
    ''' Runs only when the invoice header lock is obtained; otherwise neither the invoice nor TRANS
    ''' is changed.
    ''' </summary>
    Private Sub PostInterest(ByVal nInv As Long)
        Dim nTemp As Double, nTemp2 As Double, nTemp3 As Double
        Dim cSQLCmd As String, nAmt_Int As Double
        nAmt_Int = TotalInterestCharged(nInv)
        If LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") = True Then
            ' The total is rebuilt from the base fields each time and Interest is replaced by the
            ' full sum, so rerunning does not count earlier interest twice.
            nTemp = GetDoubleData(SysVar.TInvoiceTable, "SubTot") + GetDoubleData(SysVar.TInvoiceTable, "Gst")
            nTemp += GetDoubleData(SysVar.TInvoiceTable, "Pst")
            nTemp += GetDoubleData(SysVar.TInvoiceTable, "OtherTax1")
            nTemp += GetDoubleData(SysVar.TInvoiceTable, "OtherTax2")
            nTemp += GetDoubleData(SysVar.TInvoiceTable, "OtherTax3")
            nTemp += GetDoubleData(SysVar.TInvoiceTable, "OtherTax4")
            nTemp = Math.Round(nTemp, 2)
            nTemp = Math.Round(nTemp, 2)
            nAmt_Int = Math.Round(nAmt_Int, 2)
            nTemp += nAmt_Int
            SysVar.TInvoiceTable.PutDouble("Interest", nAmt_Int)
            SysVar.TInvoiceTable.PutDouble("Total", Math.Round(nTemp, 2))
            nTemp2 = nTemp
            ' Outstanding works out to Total plus Amt_Paid. For example, a total of 110 with
            ' Amt_Paid of -40 gives nTemp3 = 40 and a balance of 70.
            nTemp3 = GetDoubleData(SysVar.TInvoiceTable, "Amt_Paid") * -1
            nTemp -= nTemp3
            nTemp = Math.Round(nTemp, 2)
            SysVar.TInvoiceTable.PutDouble("OutSTand", nTemp)
            ' A balance of zero or less leaves Status unchanged.
            If nTemp > 0 Then SysVar.TInvoiceTable.PutString("Status", "DUE")
            SysVar.TInvoiceTable.Post()
            SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
            nTemp2 = Math.Round(nTemp2, 2)
            '******************************************************
            'Update the TRANS database with the Tax information
            '******************************************************
            Me.cCustId = Me.cCustId.ToString.Trim
            ' Padded to 20 characters, the same width BtnSave_Click uses when matching CUST_ID.
            Me.cCustId = FillInSpace(Me.cCustId.ToString, 20)
            ' TOTAL receives the invoice total before payments (nTemp2), not the outstanding
            ' balance.
            cSQLCmd = "UPDATE TRANS SET PST = " & CStr(GetDoubleData(SysVar.TInvoiceTable, "Pst")) & ", GST = " & CStr(GetDoubleData(SysVar.TInvoiceTable, "Gst")) & ", TOTAL = " & CStr(nTemp2)
            cSQLCmd = cSQLCmd & ", OTHERTAX1 = " & CStr(GetDoubleData(SysVar.TInvoiceTable, "OtherTax1")) & ", OTHERTAX2 = " & CStr(GetDoubleData(SysVar.TInvoiceTable, "OtherTax2"))
            cSQLCmd = cSQLCmd & ", OTHERTAX3 = " & CStr(GetDoubleData(SysVar.TInvoiceTable, "OtherTax3")) & ", OTHERTAX4 = " & CStr(GetDoubleData(SysVar.TInvoiceTable, "OtherTax4"))
            cSQLCmd = cSQLCmd & " WHERE CUST_ID = " & PrepareStr(Me.cCustId.ToString) & " AND INVOICE = " & CStr(nInv) & " AND TRANSTYPE = 'I'"
            Cursor.Current = Cursors.Hand
            Try
                Dim TTrans As New VistaDBDataAdapter
                TTrans.UpdateCommand = New VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
                TTrans.UpdateCommand.ExecuteNonQuery()
                TTrans.Dispose()
            Catch Ex As Exception
                ' A failure is only reported; the invoice header posted above stays changed.
                MsgBox(Ex.Message, MsgBoxStyle.Critical, "A/R Transactions Database Connection - SQL Error")
            End Try
            Cursor.Current = Cursors.Default
            ' After the credit limit update, the invoice is found again by number. This leaves it
            ' as the current row when BtnSave_Click reads it for the progress label.
            UpdateCreditLimit(GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString)
            'Find the Invoice record of this Invoice Number again
            SysVar.TInvoiceTable.Find("INVOICE:" & CStr(nInv), "INVOICE_INVOICE", False, False)
        End If
    End Sub
    ''' <summary>
    ''' Returns the latest IntDate among the invoice's INTEREST rows. If none has a date, it falls
    ''' back to the day after DueDate, or InvDate plus 30 days when DueDate is null.
    ''' </summary>
    Private Function GetLastIntDate(ByVal nInvoice As Long) As Date
        Dim dTemp As Date
        Dim bFound As Boolean = False

        TCHARGESTable.ActiveIndex = "INTEREST_INVOICE"
        If TCHARGESTable.Find("INVOICE:" & CStr(nInvoice), "INTEREST_INVOICE", False, False) = True Then
            If TCHARGESTable.Get("IntDate").IsNull = False Then dTemp = CDate(TCHARGESTable.Get("IntDate").Value)
            ' Walks forward from the first match while rows carry this invoice number, which
            ' assumes the INTEREST_INVOICE index keeps one invoice's rows together.
            Do While nInvoice = GetInt64Data(TCHARGESTable, "Invoice") And TCHARGESTable.EndOfTable = False
                If TCHARGESTable.Get("IntDate").IsNull = False Then
                    If dTemp.Date <= TCHARGESTable.Get("IntDate").Value Then
                        dTemp = CDate(TCHARGESTable.Get("IntDate").Value)
                        bFound = True
                    End If
                End If
                TCHARGESTable.Next()
            Loop
        End If
        ' Example: with no dated interest rows and a DueDate of 10 March, the result is 11 March.
        ' If both dates are null, dTemp keeps its default value.
        If bFound = False Then
            If SysVar.TInvoiceTable.Get("DueDate").IsNull = True Then
                If SysVar.TInvoiceTable.Get("InvDate").IsNull = False Then dTemp = CDate(SysVar.TInvoiceTable.Get("InvDate").Value.AddDays(30))
            Else
                dTemp = CDate(SysVar.TInvoiceTable.Get("DueDate").Value.AddDays(1))
            End If
        End If
        GetLastIntDate = dTemp.Date
    End Function
    Private Sub CalcInt(ByVal nInv As Long)
        Dim nInt As Double, nRate As Double
        Dim dLastIntDate As Date, dIntDate As Date, nMonths As Long
        Dim nID As Long, cTemp As String
        dLastIntDate = GetLastIntDate(nInv)
        ' Rates of 1 or more are read as percentages and smaller ones as fractions. For example,
        ' 1.5 becomes 0.015, while 0.5 is used as is.
        nRate = C1NIntPercent.Value
        If nRate >= 1 Then nRate = nRate / 100
        If GetDoubleData(SysVar.TInvoiceTable, "OutStand") > 0 Then
            nInt = GetDoubleData(SysVar.TInvoiceTable, "OutStand") * nRate
            If C1DIntDate.ValueIsDbNull = False Then
                dIntDate = CDate(C1DIntDate.Value)
            Else
                dIntDate = Now.Date
            End If
            ' DateDiff by month counts calendar month boundaries crossed. A last date of 11 March
            ' and an interest date of 5 May give 2.
            nMonths = DateDiff(DateInterval.Month, dLastIntDate, dIntDate.Date)
            'Months between last Int charges date and Int Date
            If nMonths > 0 Then
                ' Example: an outstanding 200 at 0.015 for 2 months gives 6.00.
                nInt = nInt * nMonths
                cTemp = cNotes.Trim
                ' TxtNotes is rewritten below, so each invoice starts from the notes saved in
                ' cNotes before the run and gets its own month count.
                If cTemp.ToString.Length <= 20 Then
                    ' Example: saved notes "Late" and 2 months give "Late  2 Months of Interest
                    ' Charges Added". If the saved notes exceed 20 characters, they are stored
                    ' unchanged.
                    cTemp = cTemp.ToString & "  " & Str(nMonths).ToString.Trim & " Months of Interest Charges Added"
                    TxtNotes.Text = cTemp.ToString.Trim
                End If
                nInt = Math.Round(nInt, 2)
                nID = ReturnNextInt64Id("INTEREST", "INTID")
                TCHARGESTable.Insert()
                TCHARGESTable.PutInt64("IntId", nID)
                TCHARGESTable.PutInt64("Invoice", nInv)
                TCHARGESTable.PutString("Notes", cTemp.ToString.Trim)
                TCHARGESTable.PutDouble("Amount", nInt)
                ' Stores the rate as entered (e.g. 1.5), not the converted fraction used above.
                TCHARGESTable.PutDouble("IntPercent", C1NIntPercent.Value)
                If C1DIntDate.ValueIsDbNull = False Then
                    TCHARGESTable.PutDateTime("IntDate", CDate(C1DIntDate.Value))
                Else
                    TCHARGESTable.PutDateTime("IntDate", Now.Date)
                End If
                TCHARGESTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                TCHARGESTable.PutDateTime("ChgDate", Now)
                TCHARGESTable.Post()
                TCHARGESTable.Unlock(TCHARGESTable.CurrentRow.RowId)
                'Update the Invoice Record with the total  Interest charges
                PostInterest(nInv)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Releases the INTEREST table opened in CustInt_Load.
    ''' </summary>
    Private Sub CustInt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCustId = Nothing
        TCHARGESTable.Close()
        TCHARGESTable.Dispose()
        GC.Collect()
    End Sub
    Private Sub CustInt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control as Tab would, and the key itself is swallowed.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub CustInt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TCHARGESTable = OpenOneFile("INTEREST")
        SysVar.iDispArList = True
        ToolTip.SetToolTip(C1DIntDate, "Calculate Interest charges up to this date")
        ToolTip.SetToolTip(BtnSave, "Save and Exit")
        ToolTip.SetToolTip(BtnCancel, "Cancel and Exit")
        ' Defaults: interest up to today, empty notes and the default rate.
        C1DIntDate.Value = Now.Date
        TxtNotes.Text = ""
        C1NIntPercent.Value = ReturnDefIntRate()
        LblName.Text = ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString, "COMPANY", "")
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim cSQLCmd As String
        Dim dsI As DataSet, nI As Integer, bAns As Boolean
        ' A missing or future interest date stops the run before any record is touched.
        If C1DIntDate.ValueIsDbNull Then
            MsgBox("Please Enter Interest To Date", MsgBoxStyle.Critical, "Invalid Interest To Date")
            Exit Sub
        Else
            If CDate(C1DIntDate.Value).Date > Now.Date Then
                MsgBox("Invalid Date entered!", MsgBoxStyle.Critical, "Invalid Interest To Date")
                Exit Sub
            End If
        End If
        Dim nInv As Long
        If MsgBox("Proceed to calculate overdue Interest charges on all outstanding Invoices by Customer Selected?", MsgBoxStyle.YesNo, "Calculate Interest Charges on Overdue Invoices") = MsgBoxResult.No Then Exit Sub
        Refresh()
        Cursor.Current = Cursors.WaitCursor
        Me.cCustId = Me.cCustId.ToString.Trim
        If Me.cCustId.ToString.Length < 20 Then Me.cCustId = Me.cCustId.ToString & Space(20 - Me.cCustId.ToString.Length)
        LblMsg.Visible = True
        LblMsg.Text = "Calculating Overdue charges on Invoice......"
        LblMsg.Refresh()
        Me.cCustId = Me.cCustId.ToString.Trim
        Me.cCustId = FillInSpace(Me.cCustId.ToString, 20)
        bAns = True
        ' Captured once so that the notes CalcInt writes into TxtNotes do not feed into the next
        ' invoice's note.
        cNotes = TxtNotes.Text.Trim
        dsI = New DataSet
        cSQLCmd = "SELECT CUST_ID, INVOICE, VOID, STATUS, BADDEBT FROM INVOICE WHERE CUST_ID = " & PrepareStr(Me.cCustId.ToString)
        ' Only closed, unvoided, non-bad-debt invoices with status 'DUE ' are charged.
        cSQLCmd = cSQLCmd & " AND VOID = False AND STATUS = 'DUE ' AND INVSTAT = 'CLOSED'"
        cSQLCmd = cSQLCmd & " AND BADDEBT = False"
        ' Retries like TotalInterestCharged; cancelling ends the calculation.
        While bAns = True
            Try
                Dim TINV As New VistaDBDataAdapter()
                TINV.SelectCommand = New VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
                TINV.Fill(dsI, "INVOICE")
                bAns = False
                TINV.Dispose()
            Catch Ex As Exception
                ' Cancelling ends the run with nothing changed and restores the label and cursor.
                If MsgBox(Ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    dsI.Dispose()
                    LblMsg.Visible = False
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End Try
        End While
        ' Invoices that the query returns but Find cannot locate in SysVar.TInvoiceTable are
        ' skipped.
        For nI = 0 To dsI.Tables("INVOICE").Rows.Count - 1
            nInv = CLng(dsI.Tables("INVOICE").Rows.Item(nI).Item("INVOICE"))
            If SysVar.TInvoiceTable.Find("INVOICE:" & CStr(nInv), "INVOICE_INVOICE", False, False) = True Then
                'PerForm Interest Calculations
                CalcInt(GetInt64Data(SysVar.TInvoiceTable, "Invoice"))
                LblMsg.Text = "Calculating Overdue charges on Invoice: " & CStr(GetInt64Data(SysVar.TInvoiceTable, "Invoice"))
                LblMsg.Refresh()
            End If
        Next nI
        dsI.Dispose()
        MsgBox("Overdue Interest Calculation complete for customer", MsgBoxStyle.Information, "Calculate Interest charges on Overdue Invoices")
        LblMsg.Visible = False
        Cursor.Current = Cursors.Default
        ' Returning OK closes the dialog and tells the caller the calculation ran.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
