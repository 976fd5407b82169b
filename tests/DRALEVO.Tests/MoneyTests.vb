''' <summary>
''' Receipts and payables: payments applied to invoices and payables, their reversal, the payables
''' screens and reports, and the cheque, each run from the main menu as a user runs it.
''' </summary>
Public Class MoneyTests
    Private Shared Sub Exec(ByVal cSql As String)
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    ''' <summary>Raises a control's Validating as leaving it does.</summary>
    Private Shared Sub Leave(ByVal c As Control)
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New System.ComponentModel.CancelEventArgs})
    End Sub

    ''' <summary>
    ''' Answers the message boxes shown while a test runs, in turn, with the given buttons (Yes, No,
    ''' OK ...), and keeps each box's text; a box beyond the list gets OK, or else No.
    ''' </summary>
    Private Shared Function Boxes(ByVal said As List(Of String), ParamArray answers() As String) As Timer
        Dim q As New Queue(Of String)(answers)
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                        Dim cText As String = ""
                                        For Each fi In f.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                            If fi.FieldType Is GetType(String) AndAlso fi.Name.Contains("text") Then cText = CStr(fi.GetValue(f))
                                        Next
                                        said.Add(cText)
                                        Dim cWant As String = If(q.Count > 0, q.Dequeue(), "")
                                        Dim btns = f.Controls.Cast(Of Control).Where(Function(c) TypeOf c Is Button).ToList()
                                        Dim b = btns.FirstOrDefault(Function(c) c.Text.Replace("&", "") = cWant)
                                        If b Is Nothing Then b = btns.FirstOrDefault(Function(c) c.Text.Replace("&", "") = "OK")
                                        If b Is Nothing Then b = btns.FirstOrDefault(Function(c) c.Text.Replace("&", "") = "No")
                                        DirectCast(b, Button).PerformClick()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>A customer with two closed invoices due, as the invoice screen leaves them.</summary>
    Private Shared Sub TwoInvoices()
        Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY, PHONE, PSTNO, ACTIVE) VALUES ('ACME', 'Acme Haulage', '5551234567', 'P1', 1)")
        For Each inv In {New Object() {1001, 100.0}, New Object() {1002, 50.0}}
            Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVDATE, STATUS, INVSTAT, TOTAL, OUTSTAND, AMT_PAID, BADDEBT, VOID) VALUES (" & inv(0) & ", 'ACME', 'Acme Haulage', '2025-01-10', 'DUE ', 'CLOSED', " & inv(1) & ", " & inv(1) & ", 0, 0, 0)")
            Exec("INSERT INTO TRANS (TRANSNO, CUST_ID, TRANSTYPE, TRANSDATE, INVOICE, TOTAL) VALUES (" & inv(0) & ", 'ACME', 'I', '2025-01-10', " & inv(0) & ", " & inv(1) & ")")
        Next
    End Sub

    <Fact>
    Public Sub PaymentOnTwoInvoicesAndItsReversal()
        OpenCompany()
        Try
            TwoInvoices()
            Dim said As New List(Of String)
            Dim m As New FrmMain
            Dim tb = Boxes(said, "Yes", "No")
            Dim ta = Answer(Of PayInv)(Sub(f)
                                           Ctl(Of TextBox)(f, "TxtSchCustCode").Text = "ACME"
                                           Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 120D
                                           Ctl(Of Button)(f, "BtnDistribute").PerformClick()
                                           Ctl(Of Button)(f, "BtnPayAll").PerformClick()
                                           Ctl(Of Button)(f, "BtnPost").PerformClick()
                                           Ctl(Of Button)(f, "BtnExit").PerformClick()
                                       End Sub)
            m.MnuReceiptsApplyPayments.PerformClick()
            Assert.Equal({"Post Payment Entered?", "Print Payment Receipt?"}, said.ToArray)
            Assert.Equal(0.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1001")))
            Assert.Equal("PAID", Scalar("SELECT STATUS FROM INVOICE WHERE INVOICE = 1001").ToString.Trim)
            Assert.Equal(30.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1002")))
            Assert.Equal(-20.0, CDbl(Scalar("SELECT AMT_PAID FROM INVOICE WHERE INVOICE = 1002")))
            Assert.Equal(120.0, CDbl(Scalar("SELECT AMOUNT FROM CASH WHERE CUST_ID = 'ACME'")))
            Assert.Equal(120.0, CDbl(Scalar("SELECT SUM(AMOUNT) FROM OFFSET WHERE CUST_ID = 'ACME'")))

            said.Clear()
            tb.Stop()
            tb = Boxes(said, "Yes", "OK")
            ta = Answer(Of Reverse)(Sub(f)
                                        Dim t = Ctl(Of TextBox)(f, "TxtSchCustCode")
                                        t.Text = "ACME"
                                        Leave(t)
                                        Ctl(Of Button)(f, "BtnReverse").PerformClick()
                                        Ctl(Of Button)(f, "BtnExit").PerformClick()
                                    End Sub)
            m.MnuReceiptsRevPayment.PerformClick()
            tb.Stop()
            Assert.Equal({"Are you Sure you want to reverse the highlighted payment?", "Payment Reversed"}, said.ToArray)
            Assert.Equal(100.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1001")))
            Assert.Equal("DUE", Scalar("SELECT STATUS FROM INVOICE WHERE INVOICE = 1001").ToString.Trim)
            Assert.Equal(50.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1002")))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM CASH")))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM OFFSET")))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PayableEnteredPaidAndReversed()
        OpenCompany()
        Try
            Exec("INSERT INTO VENDOR (VENDOR, NAME, ADDR1, CITY, PROVINCE, POSTALCODE, CHGGST, CHGPST) VALUES ('PARTSCO', 'Parts Co', '1 Main St', 'Regina', 'SK', 'S4P 1A1', 0, 0)")
            Exec("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('PARTS', 'Parts')")
            Dim said As New List(Of String)
            Dim m As New FrmMain
            Dim tb = Boxes(said)
            Dim ta = Answer(Of Payable)(Sub(f)
                                            Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                            Ctl(Of TextBox)(f, "TxtVendor").Text = "PARTSCO"
                                            Leave(Ctl(Of TextBox)(f, "TxtVendor"))
                                            Ctl(Of TextBox)(f, "TxtInvoiceNum").Text = "V-77"
                                            Leave(Ctl(Of TextBox)(f, "TxtInvoiceNum"))
                                            Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 200D
                                            Leave(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount"))
                                            Ctl(Of Button)(f, "BtnSave").PerformClick()
                                            Ctl(Of Button)(f, "BtnExit").PerformClick()
                                        End Sub)
            m.MnuPayablesInvoices.PerformClick()
            tb.Stop()
            Assert.Empty(said)
            Assert.Equal(200.0, CDbl(Scalar("SELECT TOTAL FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(200.0, CDbl(Scalar("SELECT OUTSTAND FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal("DUE", Scalar("SELECT STATUS FROM PAYABLE WHERE INVOICENUM = 'V-77'").ToString.Trim)

            tb = Boxes(said, "Yes", "No")
            ta = Answer(Of APPay)(Sub(f)
                                      Ctl(Of TextBox)(f, "TxtVendor").Text = "PARTSCO"
                                      Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DDueDate").Value = Now.Date.AddDays(31)
                                      Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 150D
                                      Ctl(Of Button)(f, "BtnDistribute").PerformClick()
                                      Ctl(Of Button)(f, "BtnPayAll").PerformClick()
                                      Ctl(Of Button)(f, "BtnPost").PerformClick()
                                      Ctl(Of Button)(f, "BtnExit").PerformClick()
                                  End Sub)
            m.MnuPayablesPayments.PerformClick()
            tb.Stop()
            Assert.Equal({"Post Payable Payment Entered?", "Print Payment List?"}, said.ToArray)
            Assert.Equal(150.0, CDbl(Scalar("SELECT AMT_PAID FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(50.0, CDbl(Scalar("SELECT OUTSTAND FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(150.0, CDbl(Scalar("SELECT AMOUNT FROM PAYDET")))

            said.Clear()
            tb = Boxes(said, "Yes", "OK")
            ta = Answer(Of ApRev)(Sub(f)
                                      Ctl(Of TextBox)(f, "TxtSchVendor").Text = "PARTSCO"
                                      Leave(Ctl(Of TextBox)(f, "TxtSchVendor"))
                                      Ctl(Of Button)(f, "BtnReverse").PerformClick()
                                      Ctl(Of Button)(f, "BtnExit").PerformClick()
                                  End Sub)
            m.MnuPayablesReverse.PerformClick()
            tb.Stop()
            Assert.Equal({"Are you Sure you want to reverse the highlighted Payable payment?", "Payable Payment Reversed"}, said.ToArray)
            Assert.Equal(0.0, CDbl(Scalar("SELECT AMT_PAID FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(200.0, CDbl(Scalar("SELECT OUTSTAND FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM PAYCASH")))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
End Class
