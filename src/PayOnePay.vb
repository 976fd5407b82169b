' Dialog that records one payment against a single payable invoice, chosen by the id given to the
' constructor. On load it reads that invoice's outstanding balance, which caps the amount both
' when the amount field is validated and when posting, and fills the payment type list from the
' PAYTYPE table. Posting asks for confirmation, locks the payable row if it is found, and inserts
' a PAYCASH row and a PAYDET row that share one newly issued PayTrans number. It then adds the
' amount to the invoice's Amt_Paid and either marks it PAID or updates its outstanding balance.
' The caller learns the outcome from DialogResult: OK after a post, No on exit.
Option Compare Text

Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider

Imports System.Windows.Forms.Cursors
Imports System.ComponentModel

Public Class PayOnePay
    ''' <summary>
    ''' Payable row this payment applies to; the parameterless constructor leaves it at 0.
    ''' </summary>
    Private nPayId As Long
    ''' <summary>
    ''' Outstanding balance read at load time, used as the upper limit for the payment amount.
    ''' </summary>
    Private nPayAmt As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend Sub New(ByVal nP As Long)
        Me.New()
        nPayId = nP
    End Sub
    Private Sub LoadPayType()

        Dim bRepeatLoop As Boolean = True
        Dim iSubRowCnt As Integer
        Dim iSubIdx As Integer
        Dim sSQLCmd As String
        Dim ds As DataSet = New DataSet
        Dim ad As VistaDBDataAdapter

        ' Repeats until Fill succeeds or the user cancels; each failed attempt shows the error and
        ' then, on Retry, runs the query again.
        While bRepeatLoop
            Try
                sSQLCmd = "SELECT * FROM PAYTYPE ORDER BY PAYTYPE"
                ad = New VistaDBDataAdapter
                ad.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQLCmd, SysVar.TConn)
                ad.Fill(ds, "PAYTYPE")
                bRepeatLoop = False

                ad.Dispose()
            Catch sqlEx As Exception
                ' On Cancel an empty PAYTYPE table is added so the row count below is -1 and the
                ' list stays empty instead of failing.
                If MsgBox(sqlEx.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bRepeatLoop = False
                    If Not ds.Tables.Contains("PAYTYPE") Then ds.Tables.Add("PAYTYPE")
                End If
            End Try
        End While

        iSubRowCnt = ds.Tables("PAYTYPE").Rows.Count - 1

        For iSubIdx = 0 To iSubRowCnt
            CmbPayType.Items.Add(ds.Tables("PAYTYPE").Rows(iSubIdx).Item("PAYTYPE").ToString)
        Next

        ' If no item matches this padded text exactly, FindStringExact returns -1 and nothing is
        ' preselected.
        CmbPayType.SelectedIndex = CmbPayType.FindStringExact("CHEQUE              ")

        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Clears both fields so a closed instance no longer holds the invoice id or its balance.
    ''' </summary>
    Private Sub PayOnePay_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        nPayAmt = 0
        nPayId = 0
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter is swallowed and replayed as Tab, so Enter moves focus to the next field instead of
    ''' triggering a default button.
    ''' </summary>
    Private Sub PayOnePay_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PayOnePay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(CmbPayType, "Select Type of Payment")
        ToolTip.SetToolTip(TxtNotes, "Enter comments regarding this payment")
        ToolTip.SetToolTip(C1DCheqDate, "Enter Date on the Cheque")
        ToolTip.SetToolTip(TxtCheqNo, "Enter Cheque or Payment reference #")
        ToolTip.SetToolTip(C1DPayDate, "Enter Payment Date")
        ToolTip.SetToolTip(C1NAmount, "Enter Payment Amount")
        ToolTip.SetToolTip(BtnPost, "Save and Post Payment entered")
        ToolTip.SetToolTip(BtnExit, "Close and Exit (Transaction will not be saved)")

        TxtCheqNo.CharacterCasing = CharacterCasing.Upper

        ' The OUTSTAND value looked up for this PAYID becomes the default amount and the ceiling
        ' enforced by Validating and BtnPost_Click.
        nPayAmt = DBFOpen.ReturnDoubleFromInt64Sch("PAYABLE", "PAYID", nPayId, "OUTSTAND")
        C1NAmount.Value = nPayAmt
        C1DCheqDate.Value = DateTime.Now.Date
        C1DPayDate.Value = DateTime.Now.Date

        Call LoadPayType()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub BtnPost_Click(sender As Object, e As EventArgs) Handles BtnPost.Click
        Dim nAmt As Double
        Dim nTmpAmt As Double
        Dim vPayable As IVistaDBTable
        Dim vPayDet As IVistaDBTable
        Dim vPayCash As IVistaDBTable

        nAmt = CDbl(C1NAmount.Value)

        ' Out-of-range amounts return silently; for example, with 500 outstanding, an amount of
        ' 600 or 0 posts nothing.
        If nAmt <= 0 Then
            Exit Sub
        ElseIf nAmt > nPayAmt Then
            Exit Sub
        End If

        vPayable = DBFOpen.OpenOneFile("PAYABLE")
        vPayDet = DBFOpen.OpenOneFile("PAYDET")
        vPayCash = DBFOpen.OpenOneFile("PAYCASH")
        nTmpAmt = nAmt

        ' Declining the confirmation closes the three tables opened above before leaving, so
        ' nothing is written.
        If MsgBox("Post Payable Payment Entered?", MsgBoxStyle.YesNo, "Post Payable Payment") = MsgBoxResult.No Then
            vPayable.Close()
            vPayable.Dispose()
            vPayDet.Close()
            vPayDet.Dispose()
            vPayCash.Close()
            vPayCash.Dispose()
            Exit Sub
        End If

        Cursor.Current = WaitCursor

        ' Positions the payable row so the Vendor and InvoiceNum reads below come from this
        ' invoice, and locks it before anything is posted.
        Dim bLocked As Boolean = False
        If vPayable.Find("PAYID:" & nPayId, "PAYABLE_PAYID", False, False) Then
            bLocked = DBFOpen.LockRecord(vPayable, "Payable Record")
            If Not bLocked Then
                vPayable.Close()
                vPayable.Dispose()
                vPayDet.Close()
                vPayDet.Dispose()
                vPayCash.Close()
                vPayCash.Dispose()
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        End If

        Dim nTotAmtPaid As Double
        Dim nPayTransId As Long

        ' One transaction number links the PAYCASH row and the PAYDET row written next.
        nPayTransId = SysFunc.ReturnNextInt64Id("PAYCASH", "PAYTRANS")

        ' Save the Payments for reference
        vPayCash.Insert()
        vPayCash.PutString("Vendor", DBFOpen.GetStrData(vPayable, "Vendor").ToString.Trim.ToUpper)
        If C1DPayDate.ValueIsDbNull = False Then
            vPayCash.PutDateTime("PayDate", CDate(C1DPayDate.Value))
        Else
            vPayCash.PutDateTime("PayDate", DateTime.Now.Date)
        End If
        If C1DCheqDate.ValueIsDbNull = False Then
            vPayCash.PutDateTime("CheqDate", CDate(C1DCheqDate.Value))
        Else
            vPayCash.PutDateTime("CheqDate", DateTime.Now.Date)
        End If
        vPayCash.PutString("PayType", CmbPayType.Text.ToString.ToUpper)
        vPayCash.PutInt64("PayTrans", nPayTransId)
        vPayCash.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
        vPayCash.PutString("Notes", TxtNotes.Text.ToString.Trim)
        vPayCash.PutDouble("Amount", CDbl(C1NAmount.Value))
        vPayCash.PutString("UserId", SysVar.iUserId.ToString.Trim)
        vPayCash.PutDateTime("ChgDate", Now)
        vPayCash.Post()
        ' Each inserted row is unlocked right after Post so other users can reach it.
        vPayCash.Unlock(vPayCash.CurrentRow.RowId)

        nTotAmtPaid = nTmpAmt

        vPayDet.Insert()
        vPayDet.PutInt64("PayTrans", nPayTransId)
        If C1DPayDate.ValueIsDbNull = False Then
            vPayDet.PutDateTime("PayDate", CDate(C1DPayDate.Value))
        Else
            vPayDet.PutDateTime("PayDate", DateTime.Now.Date)
        End If
        vPayDet.PutInt64("PayId", nPayId)
        vPayDet.PutString("InvoiceNum", DBFOpen.GetStrData(vPayable, "InvoiceNum").ToString)
        vPayDet.PutDouble("Amount", nTmpAmt)
        vPayDet.PutString("Notes", TxtNotes.Text.ToString.Trim)
        vPayDet.Post()
        vPayDet.Unlock(vPayDet.CurrentRow.RowId)

        ' The payable is found again so it is the current row when Amt_Paid, Total and OutStand
        ' are read and written.
        If vPayable.Find("PAYID:" & nPayId, "PAYABLE_PAYID", False, False) Then
            ' The invoice totals are only changed when the earlier lock succeeded.
            If bLocked Then
                ' Example: Total 1000, Amt_Paid 300, payment 200 gives 500, below Total, so the
                ' Else branch stores OutStand 500 and clears PaidDate.
                nTotAmtPaid = nTotAmtPaid + DBFOpen.GetDoubleData(vPayable, "Amt_Paid")
                vPayable.PutDouble("Amt_Paid", nTotAmtPaid)

                ' Example: Total 1000, Amt_Paid 300, payment 700 reaches 1000, so Amt_Paid is set
                ' to exactly Total, OutStand to 0 and Status to PAID.
                If nTotAmtPaid >= DBFOpen.GetDoubleData(vPayable, "Total") Then
                    nTotAmtPaid = DBFOpen.GetDoubleData(vPayable, "Total")
                    vPayable.PutDouble("Amt_Paid", nTotAmtPaid)
                    vPayable.PutDouble("OutSTand", 0)
                    vPayable.PutString("Status", "PAID")
                    If C1DPayDate.ValueIsDbNull = False Then
                        vPayable.PutDateTime("PaidDate", CDate(C1DPayDate.Value))
                    Else
                        vPayable.PutDateTime("PaidDate", DateTime.Now.Date)
                    End If
                Else
                    ' nTotAmtPaid is reused here to hold the remaining balance, Total minus the
                    ' new Amt_Paid.
                    nTotAmtPaid = DBFOpen.GetDoubleData(vPayable, "Total") - nTotAmtPaid
                    vPayable.PutDouble("OutStand", nTotAmtPaid)
                    vPayable.PutNull("PaidDate")
                End If
                vPayable.Post()
                vPayable.Unlock(vPayable.CurrentRow.RowId)
            End If
        End If

        vPayable.Close()
        vPayable.Dispose()
        vPayDet.Close()
        vPayDet.Dispose()
        vPayCash.Close()
        vPayCash.Dispose()

        Cursor.Current = Cursors.Default
        ' Setting DialogResult closes the dialog and tells the caller a payment was posted.
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub C1NAmount_Validating(sender As Object, e As CancelEventArgs) Handles C1NAmount.Validating
        ' Too large an amount is reset to the outstanding balance; the event is not cancelled, so
        ' focus still moves on.
        If C1NAmount.Value > nPayAmt Then
            MsgBox("Payment Amount greater then Outstanding Amount", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error in Payment Amount")
            C1NAmount.Value = nPayAmt
        End If
    End Sub
End Class
