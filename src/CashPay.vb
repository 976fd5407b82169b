Option Compare Text

Imports System.ComponentModel
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider

''' <summary>
''' Dialog form that takes a payment against a single invoice. It reads the tax rates and the
''' invoice's PST flag, loads the outstanding balance and the payment types, and keeps an optional
''' card-processing fee up to date as controls change. When the user saves, it writes CASH, TRANS
''' and, where there is a fee, FEES rows. Use the Friend constructor so nInvoice is set before the
''' Load event runs.
''' </summary>
Public Class CashPay

    ''' <summary>
    ''' Invoice number this form works on. It is set only by the Friend constructor and is put
    ''' straight into the SQL text in LoadData and CheckPSTStatus.
    ''' </summary>
    Dim nInvoice As Long
    ''' <summary>
    ''' Balance owing found by LoadData, or 0 when the balance is within five cents of zero. It is
    ''' the upper limit for C1NAmount_Validating and PostTots.
    ''' </summary>
    Dim nOutStand As Double
    ''' <summary>
    ''' PST flag read from the INVOICE row by CheckPSTStatus. CmbPayType_Validating copies it into
    ''' ChkChgPST_AR after the pay type's own setting, so the invoice's flag is the one that stays.
    ''' </summary>
    Dim lChargePST As Boolean
    ''' <summary>
    ''' GST rate in force today, used as a plain multiplier on the fee amount. A stored rate of 0.05
    ''' on a 3.00 fee gives 0.15. It stays 0 if loading fails.
    ''' </summary>
    Dim nGstPer As Double
    ''' <summary>
    ''' PST rate in force today, used the same way as nGstPer.
    ''' </summary>
    Dim nPstPer As Double

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Me.New() runs InitializeComponent first, so the controls exist before the invoice number is
    ''' stored for the Load handler to use.
    ''' </summary>
    Friend Sub New(nInv As Long)
        Me.New()

        nInvoice = nInv

    End Sub

    ''' <summary>
    ''' Picks today's GST and PST rates from SYSVALUE. A rate date in the future means the change
    ''' has not started yet, so the OLD rate is used. A missing date means the current rate applies.
    ''' </summary>
    Private Sub LoadTaxDefaultValues()

        Dim dsSys As New DataSet
        Dim iReadFlag As Boolean = True
        Dim sSql As String
        Dim i As Integer

        ' Rates start at 0, so choosing Cancel on a SQL error leaves no fee tax rather than a rate
        ' from an earlier run.
        nGstPer = 0.0
        nPstPer = 0.0

        'GST/PST/RST defaults
        While iReadFlag = True
            ' The query is retried until it works or the user picks Cancel, which leaves the
            ' method with both rates still 0.
            Try

                sSql = "SELECT GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE FROM SYSVALUE"

                Dim SqlCom As New VistaDBCommand(sSql.ToString, SysVar.TConn)
                Dim SqlDa As New VistaDBDataAdapter With {.SelectCommand = SqlCom}
                SqlDa.Fill(dsSys, "SYSVALUE")
                iReadFlag = False
                SqlDa.Dispose()
                SqlDa = Nothing

            Catch ExcepSQL As Exception
                If MsgBox(ExcepSQL.Message, CType(MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, MsgBoxStyle), "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then Exit Sub
            End Try
        End While

        'two records, one for Canada, one for U.S.A
        For i = 0 To dsSys.Tables("SYSVALUE").Rows.Count - 1
            ' Each row overwrites both rates, so the values that stay come from the last row
            ' returned. The query has no ORDER BY, so the database decides which row that is.
            If Not IsDBNull(dsSys.Tables("SYSVALUE").Rows(i)("GSTDATE")) Then
                'check for future date rate change
                If Now.Date >= CDate(dsSys.Tables("SYSVALUE").Rows(i)("GSTDATE")).Date Then
                    ' The change date has been reached, for example a date equal to today, so the
                    ' new rate applies.
                    nGstPer = CDbl(dsSys.Tables("SYSVALUE").Rows(i)("GSTRATE"))

                Else
                    ' The change date is still ahead, so the rate before the change applies until
                    ' then.
                    nGstPer = CDbl(dsSys.Tables("SYSVALUE").Rows(i)("OLDGSTRATE"))

                End If

            Else
                nGstPer = CDbl(dsSys.Tables("SYSVALUE").Rows(i)("GSTRATE"))

            End If


            ' The PST rate goes through the same date test as the GST rate above, using its own
            ' date and columns.
            If Not IsDBNull(dsSys.Tables("SYSVALUE").Rows(i)("PSTDATE")) Then
                'check for future date rate change
                If Now.Date >= CDate(dsSys.Tables("SYSVALUE").Rows(i)("PSTDATE")).Date Then
                    nPstPer = CDbl(dsSys.Tables("SYSVALUE").Rows(i)("PSTRATE"))

                Else
                    nPstPer = CDbl(dsSys.Tables("SYSVALUE").Rows(i)("OLDPSTRATE"))

                End If

            Else
                nPstPer = CDbl(dsSys.Tables("SYSVALUE").Rows(i)("PSTRATE"))

            End If

        Next

        dsSys.Dispose()
        dsSys = Nothing

    End Sub

    ''' <summary>
    ''' Works out the processing fee, its taxes and the grand total from the fee percent and the
    ''' amount, then writes each figure to its control. For example, 0.025 times 200.00 gives a fee
    ''' of 5.00. At rates of 0.05 and 0.07 the GST is 0.25 and the PST is 0.35, the fee total is
    ''' 5.60 and the total paid is 205.60.
    ''' </summary>
    Private Sub TotalProcessingFee()

        Dim nFeePer As Double
        Dim nPayAmt As Double
        Dim nFeeAmt As Double
        Dim nFeeTot As Double
        Dim nGst As Double
        Dim nPst As Double

        nGst = 0.0
        nPst = 0.0

        nFeePer = C1NFeePer.Value
        nPayAmt = C1NAmount.Value

        nFeeAmt = nFeePer * nPayAmt
        ' Math.Round rounds halves to even by default, so a fee of exactly 0.125 becomes 0.12, not
        ' 0.13.
        nFeeAmt = Math.Round(nFeeAmt, 2)
        C1NFeeAmount.Value = nFeeAmt

        'total fee apply taxes on it
        If ChkChgGst_AR.Checked = True Then
            ' Each tax is rounded separately before it is added, so the fee total is the sum of
            ' figures already rounded to cents.
            nGst = Math.Round(nFeeAmt * nGstPer, 2)
        End If

        If ChkChgPST_AR.Checked = True Then
            nPst = Math.Round(nFeeAmt * nPstPer, 2)
        End If

        C1NGST.Value = nGst
        C1NPst.Value = nPst
        nFeeTot = Math.Round(nFeeAmt + nGst + nPst, 2)
        C1NFeeTotal.Value = nFeeTot
        ' The total paid adds the fee total to the payment amount. The fee is shown and stored in
        ' FEES, but it is never added to the TRANS amount posted against the invoice.
        C1NTotalPay.Value = Math.Round(C1NAmount.Value + C1NFeeTotal.Value, 2)


    End Sub

    ''' <summary>
    ''' Loads the invoice balance and fills the amount, the dates, the company name and the pay
    ''' types. It returns True only when a balance is owing. It returns False when the invoice
    ''' counts as paid or the user cancels the SQL retry, and CashPay_Load then closes the form.
    ''' </summary>
    Private Function LoadData() As Boolean

        LoadData = False

        TxtPaidBy.Clear()
        TxtNotes.Clear()

        Dim dTotal As Double = 0.0
        Dim dTotalDisp As Double
        Dim iCnt As Long = 0
        Dim dsPayTot As New DataSet
        Dim iReadFlag As Boolean = True
        Dim sSql As String

        'Need to check for Invoices where there is a outstanding balance owing.
        'Non-Invoice Outstanding ignored here as it has a zero sales tax structure on it
        While iReadFlag = True
            ' HAVING SUM(TOTAL) <> 0 drops an invoice whose rows net to exactly zero, so that case
            ' returns no row and dTotal stays 0.
            Try
                'don't round the data items..... they will be done at TOT level
                sSql = "SELECT INVOICE, SUM(TOTAL) AS TOTBAL " & _
                    "FROM TRANS " & _
                    "WHERE INVOICE = " & nInvoice & " GROUP BY INVOICE HAVING SUM(TOTAL) <> 0"

                sSql = sSql.ToString & " ORDER BY INVOICE"

                Dim SqlCom As New VistaDBCommand(sSql.ToString, SysVar.TConn)
                Dim SqlDa As New VistaDBDataAdapter With {.SelectCommand = SqlCom}
                SqlDa.Fill(dsPayTot, "TRANS")
                iReadFlag = False
                SqlDa.Dispose()
                SqlDa = Nothing
            Catch ExcepSQL As Exception
                If MsgBox(ExcepSQL.Message, CType(MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, MsgBoxStyle), "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then Return False
            End Try
        End While

        Dim i As Integer

        For i = 0 To dsPayTot.Tables("TRANS").Rows.Count - 1
            ' The invoice is grouped and filtered to one value, so this loop adds at most one
            ' TOTBAL.
            dTotal += dsPayTot.Tables("TRANS").Rows(i)("TOTBAL")

        Next

        dsPayTot.Dispose()
        dsPayTot = Nothing

        dTotal = Math.Round(dTotal, 2)

        nOutStand = 0.0
        ' Balances from just above -0.05 up to 0.05 count as paid. For example, 0.04 leaves
        ' nOutStand at 0 and iCnt at 0, while 0.06 or -10.00 become nOutStand. A negative balance
        ' therefore makes the starting amount negative, and PostTots posts nothing for an amount
        ' that is not above zero.
        If dTotal > -0.05 And dTotal <= 0.05 Then

        Else
            nOutStand = dTotal
            iCnt += 1

        End If

        'zero will show apprx. zero as we get into double arithmetic
        'makes the dislayed value zero
        dTotalDisp = dTotal

        ' The payment amount starts at the full balance, so the usual case of paying in full needs
        ' no typing.
        C1NAmount.Value = nOutStand  'Initialize amount received to Total Outstanding
        C1DChequeDate.Value = Now.Date
        C1DTransDate.Value = SysVar.dPostDate.Date

        LblOwe.Text = "Total Outstanding: " & Format(dTotalDisp, "$###,###,##0.00")

        ' When iCnt is 0 the label is blanked, so the rounded near-zero total set just above is
        ' never shown.
        If iCnt = 0 Then
            MsgBox("Invoice Paid for", MsgBoxStyle.OkOnly, "Check for Outstanding Balance")
            C1NAmount.Value = 0
            LblOwe.Text = "Total Outstanding: "
            CmbPayType.Focus()

        Else
            Dim sFullName As String
            ' The company name goes into both the label and Paid By. PostTots later saves the
            ' label text as CustName and the Paid By text, which the user can edit, as PaidBy.
            sFullName = DBFOpen.ReturnNameOrDecription64("INVOICE", "INVOICE", nInvoice, "COMPANY", "").ToString.Trim

            LblCompany.Text = sFullName.ToString.Trim
            TxtPaidBy.Text = sFullName.ToString.Trim
            C1DChequeDate.Value = Now.Date
            C1DTransDate.Value = SysVar.dPostDate.Date
            ' Payment types are loaded only when a balance is owing. In the paid case the combo
            ' stays empty and the form is closed anyway.
            LoadPayType()
            LoadData = True
        End If

        ' This runs on both paths, so the fee controls match the amount just set, including 0 when
        ' the invoice is paid.
        TotalProcessingFee()

    End Function

    ''' <summary>
    ''' Adds every PAYTYPE value to the combo and selects the cheque entry by default.
    ''' </summary>
    Private Sub LoadPayType()

        Dim iReadFlag As Boolean = True
        Dim dsPayType As New DataSet
        Dim i As Integer

        While iReadFlag = True
            Try

                Dim SqlCom As New VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", SysVar.TConn)
                Dim SqlDa As New VistaDBDataAdapter With {.SelectCommand = SqlCom}
                SqlDa.Fill(dsPayType, "PAYTYPE")
                iReadFlag = False
                SqlDa.Dispose()
                SqlDa = Nothing
            Catch ExcepSQL As Exception
                If MsgBox(ExcepSQL.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    iReadFlag = False
                    ' On Cancel an empty PAYTYPE table is added so the loop below runs zero times
                    ' instead of failing on a missing table.
                    If Not dsPayType.Tables.Contains("PAYTYPE") Then dsPayType.Tables.Add("PAYTYPE")
                End If
            End Try
        End While

        For i = 0 To dsPayType.Tables("PAYTYPE").Rows.Count - 1
            ' Items are appended and the combo is not cleared first, so this relies on being
            ' called once per form.
            CmbPayType.Items.Add(dsPayType.Tables("PAYTYPE").Rows(i)("PAYTYPE").ToString)

        Next

        ' FindStringExact ignores case but not the trailing spaces in this 20-character text. When
        ' no item matches it returns -1, which leaves the combo with nothing selected.
        CmbPayType.SelectedIndex = CmbPayType.FindStringExact("CHEQUE              ")

        dsPayType.Dispose()
        dsPayType = Nothing

    End Sub

    ''' <summary>
    ''' Checks and confirms the amount, then posts the payment. Every path except the two refusals
    ''' returns True, including an amount of zero or less, where nothing is written. BtnSave_Click
    ''' treats True as done.
    ''' </summary>
    Private Function PostTots() As Boolean
        Dim dPayDate As Date
        Dim dChanges As Double

        dPayDate = Now.Date
        ' This date is passed to PostInvoiceBalanceAmt. It is today when the transaction date is
        ' empty.
        If Not C1DTransDate.ValueIsDbNull Then
            dPayDate = CDate(C1DTransDate.Value)
        End If

        If C1NAmount.Value > 0 Then

            dChanges = C1NAmount.Value

            'don't let them put more money in than is owing....
            'can use Non-Invoice $ later on in another transaction
            'this was used to accomodate cheque PDC holders who send cheques with additions added to the payment amount.
            Dim nAmtCheck As Double = dChanges
            Dim nOweCheck As Double = nOutStand
            ' Both sides are rounded by the same routine before the comparison, so tiny double
            ' differences do not block paying exactly the balance.
            nAmtCheck = SysFunc.MyRounding(nAmtCheck)
            nOweCheck = SysFunc.MyRounding(nOweCheck)
            If nAmtCheck > nOweCheck Then
                MsgBox("Can NOT Post - Amount Entered more than Outstanding on Invoice", CType(MsgBoxStyle.OkOnly + _
                       MsgBoxStyle.Critical, MsgBoxStyle), "Payment and Amount Received Validation")
                Return False
            End If

            'confirm entry before final post
            If MsgBox("Post Payment Entered?", MsgBoxStyle.YesNo, "Post Payment") = MsgBoxResult.No Then Return False

            Cursor.Current = Cursors.WaitCursor

            Dim iReadFlag As Boolean = True
            Dim nUniqueID As Int64
            Dim sExpiryDate As String

            ' One ID is fetched before writing and shared as TransNo by the CASH, TRANS and FEES
            ' rows and by the receipt, which links the rows of one payment.
            nUniqueID = SysFunc.ReturnNextInt64Id("TRANS", "TRANSNO")

            ' The loop body ends at Exit While on its first pass, so it runs once and works as a
            ' block for the tables it opens. The Try has no Catch, so an exception from a write
            ' closes the tables in Finally and then leaves PostTots.
            While iReadFlag = True
                Dim TransPayTable As IVistaDBTable = DBFOpen.OpenOneFile("TRANS")  'file pointer
                Dim CashPayTable As IVistaDBTable = DBFOpen.OpenOneFile("CASH")
                Try

                'update CASH data file
                '*********************
                CashPayTable.Insert()
                CashPayTable.PutString("Cust_Id", " ")
                If Not C1DTransDate.ValueIsDbNull Then
                    CashPayTable.PutDateTime("TransDate", CDate(C1DTransDate.Value))
                Else
                    CashPayTable.PutDateTime("TransDate", Now.Date)
                End If

                If Not C1DChequeDate.ValueIsDbNull Then
                    CashPayTable.PutDateTime("CheqDate", CDate(C1DChequeDate.Value))
                Else
                    CashPayTable.PutDateTime("CheqDate", Now.Date)
                End If

                CashPayTable.PutString("PayType", CmbPayType.Text.ToString.ToUpper)
                CashPayTable.PutInt64("TransNo", nUniqueID)
                CashPayTable.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
                CashPayTable.PutString("Notes", TxtNotes.Text.ToString.Trim)
                CashPayTable.PutString("PaidBy", TxtPaidBy.Text.ToString.Trim)
                CashPayTable.PutDouble("Amount", CDbl(C1NAmount.Value))
                CashPayTable.PutDouble("DepInc", 0)
                CashPayTable.PutString("CustName", LblCompany.Text.ToString.Trim)
                CashPayTable.PutString("CCNumber", TxtCCNumber.Text.ToString.Trim)
                If TxtCCNumber.Text.ToString.Trim.Length > 0 Then
                    CashPayTable.PutString("CVV", TdbCVV.Value.ToString.Trim)
                    sExpiryDate = CmbMonth.Text.ToString.Trim & "/" & CmbYear.Text.ToString.Trim
                    CashPayTable.PutString("ExpiryDate", sExpiryDate.ToString.Trim)
                End If

                CashPayTable.Post()

                ' The row is unlocked by its RowId right after Post, before the table is closed in
                ' Finally.
                CashPayTable.Unlock(CashPayTable.CurrentRow.RowId)


                'update Table for future transactions
                '************************************
                If dChanges <> 0 Then

                    ' A payment is stored as a negative Total, so summing TRANS for the invoice,
                    ' as LoadData does, lowers the balance. For example, paying 150.00 stores
                    ' -150.00.
                    dChanges = dChanges * -1

                    TransPayTable.Insert()
                    TransPayTable.PutString("Cust_Id", " ")
                    TransPayTable.PutInt64("TransNo", nUniqueID)
                    TransPayTable.PutString("TransType", "P")
                    If Not C1DTransDate.ValueIsDbNull Then
                        TransPayTable.PutDateTime("TransDate", CDate(C1DTransDate.Value))
                    Else
                        TransPayTable.PutDateTime("TransDate", Now.Date)
                    End If

                    TransPayTable.PutInt64("Invoice", nInvoice)
                    TransPayTable.PutDouble("Gst", 0)
                    TransPayTable.PutDouble("Pst", 0)
                    TransPayTable.PutDouble("OtherTax1", 0.0)
                    TransPayTable.PutDouble("OtherTax2", 0.0)
                    TransPayTable.PutDouble("OtherTax3", 0.0)
                    TransPayTable.PutDouble("OtherTax4", 0.0)

                    ' The four OtherTax columns and the Gst and Pst columns are set to zero above,
                    ' so the whole payment goes to Total.
                    TransPayTable.PutDouble("Total", dChanges)
                    TransPayTable.PutString("PayType", CmbPayType.Text.ToString.ToUpper)
                    TransPayTable.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
                    TransPayTable.PutBoolean("ReOpen", False)
                    TransPayTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                    TransPayTable.PutDateTime("ChgDate", Now)

                    If Not C1DChequeDate.ValueIsDbNull Then
                        TransPayTable.PutDateTime("CheqDate", CDate(C1DChequeDate.Value))
                    Else
                        TransPayTable.PutDateTime("CheqDate", Now.Date)
                    End If

                    TransPayTable.PutString("Notes", TxtNotes.Text.ToString.Trim)
                    ' Unlike the CASH and FEES rows, this row is not unlocked by RowId after Post.
                    TransPayTable.Post()

                    'update invoice date last payment date, required for when paying with cheques which are collected later
                    DBFOpen.PostOffset(" ", nUniqueID, nInvoice, dChanges * -1, "P", "PAYMENT")

                    'update the Oustanding/balance amount on the InvoiceNumber column
                    SysFunc.PostInvoiceBalanceAmt(nInvoice, dPayDate.Date, False)

                End If

                'now add credit card late fee if any posting it as an A/R late fee receipt
                '*************************************************************************
                If C1NFeeTotal.Value > 0 Then
                    Dim ArFeeTable As IVistaDBTable = DBFOpen.OpenOneFile("FEES")  'file pointer
                    Try

                    ArFeeTable.Insert()
                    ArFeeTable.PutInt64("TransNo", nUniqueID)
                    ArFeeTable.PutString("TransType", "AR")
                    ArFeeTable.PutString("Cust_Id", "")
                    ArFeeTable.PutString("PayType", CmbPayType.Text.ToString.Trim.ToUpper)
                    If Not C1DTransDate.ValueIsDbNull Then
                        ArFeeTable.PutDateTime("TransDate", CDate(C1DTransDate.Value))
                    Else
                        ArFeeTable.PutDateTime("TransDate", Now.Date)
                    End If
                    ArFeeTable.PutDouble("PayAmount", C1NAmount.Value)
                    ArFeeTable.PutDouble("FeePer", C1NFeePer.Value)
                    ArFeeTable.PutDouble("FeeAmount", C1NFeeAmount.Value)
                    ArFeeTable.PutBoolean("ChgGst", ChkChgGst_AR.Checked)
                    ArFeeTable.PutBoolean("ChgPst", ChkChgPST_AR.Checked)
                    ArFeeTable.PutDouble("GST", C1NGST.Value)
                    ArFeeTable.PutDouble("PST", C1NPst.Value)
                    ArFeeTable.PutDouble("FeeTotal", C1NFeeTotal.Value)
                    ' The rates used are saved with the fee, so the stored GST and PST amounts can
                    ' be checked against them later.
                    ArFeeTable.PutDouble("GSTper", nGstPer)
                    ArFeeTable.PutDouble("PSTper", nPstPer)


                    ArFeeTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                    ArFeeTable.PutDateTime("ChgDate", Now)
                    ArFeeTable.Post()

                    ArFeeTable.Unlock(ArFeeTable.CurrentRow.RowId)

                    Finally
                    ' This inner Finally closes the FEES table even if one of its writes throws,
                    ' before the outer Finally closes TRANS and CASH.
                    ArFeeTable.Close()
                    ArFeeTable.Dispose()
                    End Try

                End If


                Finally
                TransPayTable.Close()
                TransPayTable.Dispose()

                CashPayTable.Close()
                CashPayTable.Dispose()
                End Try


                ' The receipt is offered only after all tables are closed, so it reads rows that
                ' have already been posted.
                If MsgBox("Print Payment Receipt?", MsgBoxStyle.YesNo, "Print Receipt") = MsgBoxResult.Yes Then

                    'Print the Payment Receipt
                    Dim cashreceipt As New PrPayRec(nUniqueID)
                    cashreceipt.ShowDialog(Me)
                    cashreceipt.Dispose()
                    cashreceipt = Nothing

                End If

                Exit While

            End While

            Cursor.Current = Cursors.Default

        Else
            'nothing was entered

        End If

        Return True

    End Function

    ''' <summary>
    ''' Reads the invoice's CHGPST value into lChargePST. Unlike the other queries there is no
    ''' retry: any error shows a message once and leaves lChargePST False.
    ''' </summary>
    Private Sub CheckPSTStatus()

        Dim dsPST As New DataSet
        Dim sSql As String
        Dim sWhat As String
        Dim i As Integer

        lChargePST = False

        sWhat = "INVOICE, CHGPST"
        sSql = "SELECT " & sWhat.ToString & " FROM INVOICE WHERE INVOICE = " & nInvoice

        Try

            Dim SqlCom As New VistaDBCommand(sSql.ToString, SysVar.TConn)
            Dim SqlDa As New VistaDBDataAdapter With {.SelectCommand = SqlCom}
            SqlDa.Fill(dsPST, "INVOICE")
            SqlDa.Dispose()
            SqlDa = Nothing

        Catch ExcepSQL As Exception
            MsgBox(ExcepSQL.Message, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Invoice Database Connection - SQL Error")
            Exit Sub
        End Try

        For i = 0 To dsPST.Tables("INVOICE").Rows.Count - 1

            ' If more than one row comes back, the last row's flag is the one that stays.
            lChargePST = CBool(dsPST.Tables("INVOICE").Rows(i)("CHGPST"))

        Next

        dsPST.Dispose()
        dsPST = Nothing

    End Sub

    ''' <summary>
    ''' Clears the invoice and balance fields when the form closes, then forces a garbage
    ''' collection.
    ''' </summary>
    Private Sub CashPay_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        nInvoice = 0
        nOutStand = 0

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Order matters here: the rates and the PST flag are loaded and the fee controls zeroed before
    ''' LoadData. LoadData calls TotalProcessingFee, which reads nGstPer, nPstPer and those
    ''' controls.
    ''' </summary>
    Private Sub CashPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SysVar.iDispArList = True

        'set default
        lChargePST = False

        LoadTaxDefaultValues()
        CheckPSTStatus()

        ToolTip.SetToolTip(CmbPayType, "Select Type of Payment received")
        ToolTip.SetToolTip(TxtNotes, "Enter comments regarding this payment")
        ToolTip.SetToolTip(C1DChequeDate, "Enter Date on the Cheque")
        ToolTip.SetToolTip(TxtCheqNo, "Enter Cheque or Payment reference #")
        ToolTip.SetToolTip(C1DTransDate, "Enter Date of Transaction / Payment Date")
        ToolTip.SetToolTip(TxtPaidBy, "Enter Name payment received from")
        ToolTip.SetToolTip(C1NAmount, "Enter Payment Amount")
        ToolTip.SetToolTip(TxtCCNumber, "Enter Credit Card Number")
        ToolTip.SetToolTip(CmbMonth, "Select Card Expiry Month")
        ToolTip.SetToolTip(CmbYear, "Select Card Expiry Year")
        ToolTip.SetToolTip(TdbCVV, "Enter Card Verification Value / Code (CVV/CVC)")
        ToolTip.SetToolTip(BtnCancel, "Cancel this Customer Payment and exit payment screen")
        ToolTip.SetToolTip(BtnSave, "Save and Post Payment entered")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Invoice Payment Screen")

        'credit card payment processing charge
        ToolTip.SetToolTip(C1NFeePer, "Credit Card Processing Fee %.  % of Amount Paid will be Processing Fee.")
        ToolTip.SetToolTip(ChkChgGst_AR, "Check To Apply " & SysVar.iGstText.ToString.Trim & " to Credit Card Processing Fee")
        ToolTip.SetToolTip(ChkChgPST_AR, "Check To Apply " & SysVar.iPstText.ToString.Trim & " to Credit Card Processing Fee")

        ChkChgGst_AR.Text = "Charge " & SysVar.iGstText.ToString.Trim & " on Processing Fee"
        ChkChgPST_AR.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Processing Fee"

        LblGst.Text = SysVar.iGstText.ToString.Trim & ":"
        LblPst.Text = SysVar.iPstText.ToString.Trim & ":"

        'init
        C1NFeeTotal.Value = 0
        C1NGST.Value = 0
        C1NPst.Value = 0
        C1NTotalPay.Value = 0

        C1NFeePer.Value = 0
        C1NFeeAmount.Value = 0
        ChkChgGst_AR.Checked = False
        ChkChgPST_AR.Checked = False

        'CC expiry year
        Dim iStart As Integer
        Dim i As Integer

        iStart = 2000

        ' Fills the expiry year list with 50 years, 2000 through 2049. Str puts a leading space
        ' before a positive number, so Trim is needed for the item text to be plain digits.
        For i = 1 To 50
            CmbYear.Items.Add(Str(iStart).ToString.Trim)
            iStart += 1
        Next

        TdbCVV.MaxLength = 4
        TdbCVV.EditMask = "9999"
        TdbCVV.MaskInfo.SaveLiterals = False

        'exit if data not entered properly
        If LoadData() = False Then BtnCancel_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so Enter moves to the next control. A form's KeyDown sees keys typed in
    ''' child controls only when KeyPreview is on.
    ''' </summary>
    Private Sub CashPay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True

        End If

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        SysVar.iRetVal = ""
        Me.DialogResult = Windows.Forms.DialogResult.No

    End Sub

    ''' <summary>
    ''' The dialog closes with OK only when PostTots returns True. A refused amount or a No at the
    ''' confirm prompt leaves the form open for changes.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        If PostTots() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub C1NAmount_Validating(sender As Object, e As CancelEventArgs) Handles C1NAmount.Validating

        ' An amount above the balance is set back to the balance, not rejected. For example,
        ' 120.00 against 100.00 becomes 100.00. e.Cancel is not set, so focus still moves on.
        If C1NAmount.Value > nOutStand Then
            MsgBox("Payment Amount entered more then Outstanding on Invoice.", CType(MsgBoxStyle.OkOnly + _
                MsgBoxStyle.Critical, MsgBoxStyle), "Payment Amount Validation")

            C1NAmount.Value = nOutStand
        End If

        ' The fee is recomputed after the change, so it always follows the amount that stays.
        TotalProcessingFee()

    End Sub

    ''' <summary>
    ''' Warns when a card is entered and the chosen month and year are already past. With the
    ''' current month 6, picking this year with month 5 warns, and month 6 does not. Any earlier
    ''' year warns once a month is chosen. The check only warns: e.Cancel is never set.
    ''' </summary>
    Private Sub CmbYear_Validating(sender As Object, e As CancelEventArgs) Handles CmbYear.Validating

        If CmbYear.SelectedIndex >= 0 And TxtCCNumber.Text.ToString.Trim.Length > 0 Then
            'ensure card expiry date is past the current month
            If Now.Date.Year >= Val(CmbYear.Text) Then
                If CmbMonth.SelectedIndex >= 0 Then
                    If Now.Date.Year > Val(CmbYear.Text) Or Now.Date.Month > Val(CmbMonth.Text) Then
                        MsgBox("Expired Card!", CType(MsgBoxStyle.OkOnly + _
                            MsgBoxStyle.Critical, MsgBoxStyle), "Credit Card Expiry Validation")

                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the chosen pay type's settings: whether a card is required, whether a fee is
    ''' charged, and the fee percent and tax flags. Then it recomputes the totals.
    ''' </summary>
    Private Sub CmbPayType_Validating(sender As Object, e As CancelEventArgs) Handles CmbPayType.Validating

        Dim sPayType As String
        Dim iReadFlag As Boolean = True
        Dim dsPayType As New DataSet
        Dim sSql As String
        Dim i As Integer
        Dim lReqNumb As Boolean

        sPayType = CmbPayType.Text.ToString.Trim
        If sPayType.ToString.Length > 0 Then
            ' The name is padded to 20 characters before the lookup, matching the width of the
            ' default cheque entry in LoadPayType.
            sPayType = SysFunc.FillInSpace(sPayType.ToString, 20)

            'check payment type
            'check for Credit Card (CC) type.  Need to enter expiry date for verification
            'check for Credit Card payment processing fee of %
            While iReadFlag = True
                Try
                    sSql = "SELECT PAYTYPE, REQNUMBER, CHARGE_AR, CHGGST_AR, CHGPST_AR, FEEPER_AR FROM PAYTYPE " & _
                        "WHERE PAYTYPE = @PayType"

                    Dim SqlCom As New VistaDBCommand(sSql.ToString, SysVar.TConn)
                    SqlCom.Parameters.AddWithValue("@PayType", sPayType.ToString)
                    Dim SqlDa As New VistaDBDataAdapter With {.SelectCommand = SqlCom}
                    SqlDa.Fill(dsPayType, "PAYTYPE")
                    iReadFlag = False
                    SqlDa.Dispose()
                    SqlDa = Nothing
                Catch ExcepSQL As Exception
                    If MsgBox(ExcepSQL.Message, CType(MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, MsgBoxStyle), "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then Exit Sub
                End Try
            End While

            ' All fee values are reset first, so a pay type with no matching row leaves no fee and
            ' lReqNumb False. EnableProcessingFields is not called in that case, so the fee
            ' controls keep their last enabled state.
            ChkChgPST_AR.Checked = False
            ChkChgGst_AR.Checked = False
            C1NFeePer.Value = 0
            C1NFeeTotal.Value = 0
            C1NGST.Value = 0
            C1NPst.Value = 0
            C1NFeeAmount.Value = 0

            lReqNumb = False

            For i = 0 To dsPayType.Tables("PAYTYPE").Rows.Count - 1

                'check if cc numb entry is required for this payment method.... eg. cheque would not require it
                lReqNumb = CBool(dsPayType.Tables("PAYTYPE").Rows(i)("REQNUMBER"))

                'check if processing fee to be charged for this payment method
                If dsPayType.Tables("PAYTYPE").Rows(i)("CHARGE_AR") = True Then

                    EnableProcessingFields(True)
                    ' Setting Checked raises CheckedChanged only when the value changes, and each
                    ' change reruns TotalProcessingFee before the fee percent is set. The call at
                    ' the end of this method produces the final figures.
                    ChkChgPST_AR.Checked = CBool(dsPayType.Tables("PAYTYPE").Rows(i)("CHGPST_AR"))
                    ChkChgGst_AR.Checked = CBool(dsPayType.Tables("PAYTYPE").Rows(i)("CHGGST_AR"))
                    C1NFeePer.Value = dsPayType.Tables("PAYTYPE").Rows(i)("FEEPER_AR")

                Else

                    EnableProcessingFields(False)

                End If

            Next

            ' The invoice's PST flag replaces the pay type's CHGPST_AR value just read, so PST on
            ' the fee follows the invoice.
            ChkChgPST_AR.Checked = lChargePST

            dsPayType.Dispose()
            dsPayType = Nothing

            ' The expiry month, year and CVV can be edited only for pay types that require a
            ' number. The card number box itself is left as it is.
            If lReqNumb = True Then
                CmbMonth.Enabled = True
                CmbYear.Enabled = True
                TdbCVV.Enabled = True
            Else
                CmbMonth.Enabled = False
                CmbYear.Enabled = False
                TdbCVV.Enabled = False
            End If


        End If

        ' This also runs when the combo text is empty, so the totals follow the current amount and
        ' fee percent.
        TotalProcessingFee()

    End Sub

    ''' <summary>
    ''' Turns on or off the three inputs that set the processing fee. The computed figures are not
    ''' changed here.
    ''' </summary>
    Private Sub EnableProcessingFields(lSet As Boolean)
        C1NFeePer.Enabled = lSet
        ChkChgGst_AR.Enabled = lSet
        ChkChgPST_AR.Enabled = lSet

    End Sub

    ''' <summary>
    ''' Ticking or clearing either tax box, by the user or in code, recomputes the fee taxes and
    ''' totals straight away.
    ''' </summary>
    Private Sub ChkChgGst_AR_CheckedChanged(sender As Object, e As EventArgs) Handles ChkChgGst_AR.CheckedChanged

        TotalProcessingFee()

    End Sub

    Private Sub ChkChgPST_AR_CheckedChanged(sender As Object, e As EventArgs) Handles ChkChgPST_AR.CheckedChanged

        TotalProcessingFee()

    End Sub

    ''' <summary>
    ''' The fee percent is applied only when the field loses focus, not on each keystroke.
    ''' </summary>
    Private Sub C1NFeePer_Validating(sender As Object, e As CancelEventArgs) Handles C1NFeePer.Validating

        TotalProcessingFee()

    End Sub
End Class
