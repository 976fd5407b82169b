Imports System.Reflection

''' <summary>
''' The Reports menu: each item opens its selection screen from FrmMain; the test sets a wide date
''' range, presses Preview and reads what the preview (or the screen's message) shows.
''' </summary>
Public Class ReportsTests

    ''' <summary>The text of a Mono message box (a form in Application.OpenForms).</summary>
    Private Shared Function MsgText(ByVal f As Form) As String
        ' Reflection reads the form's private message field so the box's body text is returned
        ' rather than its caption; if the form type has no such field, the form's Text is used
        ' instead.
        Dim fi = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(fi Is Nothing, f.Text, CStr(fi.GetValue(f)))
    End Function

    ''' <summary>
    ''' Clicks the menu item, and on the screen it opens sets the dates, runs setup and presses
    ''' Preview; every preview and message box is read and closed. Returns what they showed.
    ''' </summary>
    Private Shared Function RunReport(ByVal menu As String, Optional ByVal setup As Action(Of Form) = Nothing) As String
        ' Lines collected in the order the timer handlers meet them: preview text, names of stray
        ' forms, message texts and errors. They are joined with newlines as the result.
        Dim shown As New List(Of String)
        Dim m As New FrmMain
        Dim done As Boolean = False
        Dim screen As Form = Nothing
        ' A snapshot of the forms open before the menu click. Both timers and the cleanup in
        ' Finally use it to tell the report's own windows from ones that were already there.
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        ' Both are WinForms timers, so their ticks run on the UI thread through the message loop.
        ' That includes the loop inside a modal ShowDialog and the DoEvents wait below. dlg clears
        ' previews and dialogs every 100 ms; scr finds and drives the selection screen every 150
        ' ms.
        Dim dlg As New Timer With {.Interval = 100}
        Dim scr As New Timer With {.Interval = 150}
        AddHandler dlg.Tick, Sub()
                                 ' OpenForms is copied to a list first, because setting
                                 ' DialogResult or clicking a button can close a form and change
                                 ' the collection while it is being walked.
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If Not f.Visible Then Continue For
                                     ' A preview adds the preview control's last shown text.
                                     ' Setting DialogResult on a modal form ends its ShowDialog,
                                     ' so the report code that opened it carries on.
                                     If TypeOf f Is PreviewNew Then
                                         shown.Add(C1.Win.C1Preview.C1PrintPreviewControl.LastShownText)
                                         f.DialogResult = DialogResult.OK
                                     ElseIf screen IsNot Nothing AndAlso f IsNot screen AndAlso f IsNot m AndAlso Not before.Contains(f) AndAlso f.GetType.Name <> "MessageBoxForm" Then
                                         shown.Add("FORM: " & f.GetType.Name)
                                         f.DialogResult = DialogResult.Cancel
                                     ElseIf f.GetType.Name = "MessageBoxForm" Then
                                         shown.Add("MSG: " & MsgText(f))
                                         ' Sorting by Left makes the choice repeatable: the
                                         ' leftmost button is clicked, whatever its caption.
                                         Dim b = f.Controls.OfType(Of Button).OrderBy(Function(x) x.Left).First()
                                         b.PerformClick()
                                     End If
                                 Next
                             End Sub
        ' Takes the first new visible form that is not FrmMain, a preview or a message box as the
        ' report's selection screen.
        AddHandler scr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If f Is m OrElse before.Contains(f) OrElse Not f.Visible OrElse TypeOf f Is PreviewNew OrElse f.GetType.Name = "MessageBoxForm" Then Continue For
                                     ' The timer stops before the screen is driven, so a tick
                                     ' nested inside Preview's message pumping cannot pick up a
                                     ' second form as the screen.
                                     scr.Stop()
                                     screen = f
                                     Try
                                         ' Find with True searches nested containers too. A name a
                                         ' screen lacks gives an empty array, so each default
                                         ' applies only where the control exists. The range
                                         ' 2000-01-01 to 2030-12-31 covers every seeded date.
                                         For Each c In f.Controls.Find("C1DFromDate", True)
                                             DirectCast(c, C1.Win.C1Input.C1DateEdit).Value = New Date(2000, 1, 1)
                                         Next
                                         For Each c In f.Controls.Find("C1DToDate", True)
                                             DirectCast(c, C1.Win.C1Input.C1DateEdit).Value = New Date(2030, 12, 31)
                                         Next
                                         ' The customer and vendor codes match the C1 and V1 rows
                                         ' that Seed inserts. setup runs after these defaults, so
                                         ' a test can override them, for example by blanking the
                                         ' customer code.
                                         For Each c In f.Controls.Find("TxtCust_Code", True)
                                             c.Text = "C1"
                                         Next
                                         For Each c In f.Controls.Find("TxtVendor", True)
                                             c.Text = "V1"
                                         Next
                                         If setup IsNot Nothing Then setup(f)
                                         ' A screen without BtnPreview is still closed and marked
                                         ' done, so its output is only what appeared while setup
                                         ' ran.
                                         Dim btn = f.Controls.Find("BtnPreview", True)
                                         If btn.Length > 0 Then DirectCast(btn(0), Button).PerformClick()
                                     Catch ex As Exception
                                         shown.Add("ERROR: " & ex.ToString)
                                     End Try
                                     ' Setting DialogResult and calling Close ends the screen
                                     ' whether it was shown modal or modeless. Setting done
                                     ' releases the wait loop below.
                                     f.DialogResult = DialogResult.OK
                                     f.Close()
                                     done = True
                                     Exit For
                                 Next
                             End Sub
        ' Also records exceptions that reach Application.ThreadException while the message loop
        ' runs. The handler is removed in Finally so it does not collect lines for later runs.
        Dim onErr As Threading.ThreadExceptionEventHandler = Sub(o, e) shown.Add("ERROR: " & e.Exception.ToString)
        AddHandler Application.ThreadException, onErr
        dlg.Start()
        scr.Start()
        Try
            ' The menu item is found through reflection on FrmMain by property name, public or
            ' not, so the Theory can pass names as strings. A misspelled name makes GetProperty
            ' return Nothing.
            DirectCast(GetType(FrmMain).GetProperty(menu, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(m), ToolStripMenuItem).PerformClick()
            ' A screen shown modeless: wait for the timers to run it.
            Dim t0 = Now
            ' If the screen was modal, the timers already ran inside PerformClick and done is True
            ' on return. If it was modeless, DoEvents lets the timers tick here, for up to 20
            ' seconds.
            While Not done AndAlso (Now - t0).TotalSeconds < 20
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        Finally
            ' The timers stop before any form is disposed, so no tick touches a disposed form.
            ' Every form opened during the run is disposed, hidden ones included.
            scr.Stop()
            dlg.Stop()
            RemoveHandler Application.ThreadException, onErr
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If Not before.Contains(f) Then f.Dispose()
            Next
            m.Dispose()
        End Try
        ' done stays False only when no new screen appeared within the wait. The shown lines are
        ' returned joined so callers can search them as one string.
        Assert.True(done, menu & " opened no screen")
        Return String.Join(Environment.NewLine, shown)
    End Function

    ''' <summary>Adds one row; the columns not given are 0 (numbers, flags) or blank (text).</summary>
    Private Shared Sub Ins(ByVal table As String, ByVal ParamArray kv() As Object)
        ' The WHERE 1 = 0 query returns no rows but still fills the column schema. That supplies
        ' each column's name and data type without reading any data.
        Dim dt As New DataTable
        Call New VistaDB.Provider.VistaDBDataAdapter("SELECT * FROM " & table & " WHERE 1 = 0", SysVar.TConn).Fill(dt)
        ' kv is read as name, value pairs. Column names match whatever their case, and a repeated
        ' name keeps its last value.
        Dim given As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 0 To kv.Length - 1 Step 2
            given(CStr(kv(i))) = kv(i + 1)
        Next
        Dim cmd As New VistaDB.Provider.VistaDBCommand("", SysVar.TConn)
        Dim names As New List(Of String)
        For Each c As DataColumn In dt.Columns
            Dim v As Object = Nothing
            ' Columns the caller leaves out get a type default: "" for text, DBNull for dates,
            ' False for flags and 0 for everything else. That keeps NOT NULL numeric and text
            ' columns filled.
            If Not given.TryGetValue(c.ColumnName, v) Then
                If c.DataType Is GetType(String) Then
                    v = ""
                ElseIf c.DataType Is GetType(Date) Then
                    v = DBNull.Value
                ElseIf c.DataType Is GetType(Boolean) Then
                    v = False
                Else
                    v = 0
                End If
            End If
            names.Add(c.ColumnName)
            ' Parameters are numbered @P1, @P2 and so on in column order. The VALUES list rebuilds
            ' the same numbering from the index, so three columns A, B, C give "(A, B, C) VALUES
            ' (@P1, @P2, @P3)".
            cmd.Parameters.AddWithValue("@P" & names.Count, v)
        Next
        ' Table and column names are concatenated into the SQL, while every value goes in as a
        ' parameter.
        cmd.CommandText = "INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", names.Select(Function(n, i) "@P" & (i + 1))) & ")"
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' A small shop: one customer with a truck; invoice 1001 (closed, $339.00, paid $139.00 by
    ''' cheque and $20.00 by Visa, $180.00 owing), open invoice 1002 and bad-debt invoice 1003; one
    ''' part, labour code, vendor, work order, P.O., decal, lien, appointment and maintenance.
    ''' </summary>
    Private Shared Sub Seed()
        ' A short date builder that keeps the many seeded dates compact.
        Dim d = Function(y As Integer, mo As Integer, dd As Integer) New Date(y, mo, dd)
        Ins("PAYTYPE", "PAYTYPE", "CHEQUE", "DESCRIPTION", "Cheque")
        ' The Visa type's 3.0 matches the 3% fee rate in the FEES row below.
        Ins("PAYTYPE", "PAYTYPE", "VISA", "DESCRIPTION", "Visa", "FEEPER_AR", 3.0)
        Ins("GCODE", "GLCODE", "G1", "DESCRIPT", "SHOP WORK")
        ' The phone is stored as ten digits, and the expected report lines show it as (902)
        ' 555-0101.
        Ins("CUSTOMER", "CUST_ID", "C1", "COMPANY", "ACME TRUCKING", "CONTACT", "JOE", "PHONE", "9025550101", "ACTIVE", True, "FLEETCUST", True, "BALANCE", 293.0, "EMAIL", "joe@acme.test")
        Ins("VENDOR", "VENDOR", "V1", "NAME", "BOLT SUPPLY", "PHONE", "9025550202", "CONTACT", "ANN")
        Ins("LABOUR", "LABNO", "L1", "DESCRIPT", "BRAKE JOB", "PRICE", 95.0, "HOURS", 1.0)
        Ins("PARTCAT", "CATCODE", "CAT1", "CATDESC", "BRAKES")
        Ins("PARTS", "PARTNO", "P1", "DESCRIPT", "BRAKE PAD", "CATCODE", "CAT1", "VENDOR", "V1", "QTY", 10, "COST", 20.0, "PRICE", 35.0, "ACTIVE", True, "LOCATION", "A1", "REORDER", True, "REORDQTY", 20, "COREPART", True, "COREQTY", 2, "COREPRICE", 15.0, "FACTPARTNO", "F100", "BARCODE", "123", "DATEENT", d(2024, 1, 1))
        Ins("TRUCK", "TRUCKID", 1, "CUST_ID", "C1", "UNITNO", "U7", "PLATENO", "PL7", "VEH_ID", "VIN7", "MAKE", "MACK", "MVDATE", d(2024, 6, 30), "DECAL", "D55", "REGNO", "R7")
        ' Invoice 1001 adds up: parts 100 plus labour 200 gives subtotal 300. GST 15 (5%) and PST
        ' 24 (8%) bring it to 339. AMT_PAID -159 equals the two payments 139 + 20 entered below,
        ' leaving OUTSTAND 180 = 339 - 159.
        Ins("INVOICE", "INVOICE", 1001, "CUST_ID", "C1", "COMPANY", "ACME TRUCKING", "PHONE", "9025550101", "INVDATE", d(2024, 3, 5), "DUEDATE", d(2024, 4, 4), "STATUS", "DUE", "INVSTAT", "CLOSED", "PARTS", 100.0, "LABOUR", 200.0, "SUBTOT", 300.0, "GST", 15.0, "PST", 24.0, "TOTAL", 339.0, "AMT_PAID", -159.0, "OUTSTAND", 180.0, "ACCT", True, "UNITNO", "U7", "GLCODE", "G1", "TRUCKID", 1, "PONUM", "PO9")
        ' Open invoice 1002 adds its parts 50 to 1001's figures in the customer-unit totals. Parts
        ' 100 + 50 = 150, subtotal 350, total 339 + 56.5 = 395.50, owing 180 + 56.5 = 236.50.
        Ins("INVOICE", "INVOICE", 1002, "CUST_ID", "C1", "COMPANY", "ACME TRUCKING", "INVDATE", d(2024, 3, 10), "DUEDATE", d(2024, 4, 9), "STATUS", "DUE", "INVSTAT", "OPEN", "PARTS", 50.0, "SUBTOT", 50.0, "GST", 2.5, "PST", 4.0, "TOTAL", 56.5, "OUTSTAND", 56.5, "ACCT", True, "UNITNO", "U7", "TRUCKID", 1)
        ' Bad-debt invoice 1003 accounts for the expected (113.00) in the sales-tax summary. There
        ' 339 + 113 + the 0.60 Visa fee gives 452.60, and 452.60 - 113 gives 339.60.
        Ins("INVOICE", "INVOICE", 1003, "CUST_ID", "C1", "COMPANY", "ACME TRUCKING", "INVDATE", d(2024, 2, 1), "DUEDATE", d(2024, 3, 2), "STATUS", "DUE", "INVSTAT", "CLOSED", "LABOUR", 100.0, "SUBTOT", 100.0, "GST", 5.0, "PST", 8.0, "TOTAL", 113.0, "OUTSTAND", 113.0, "ACCT", True, "BADDEBT", True, "ASOFBD", d(2024, 4, 15), "UNITNO", "U7", "TRUCKID", 1)
        Ins("INVPART", "DETID", 1, "INVOICE", 1001, "INVDATE", d(2024, 3, 5), "PARTNO", "P1", "DESCRIPT", "BRAKE PAD", "QTY", 2, "EACH", 50.0, "PRICE", 100.0, "COST", 20.0, "TOTAL", 100.0)
        Ins("INVLAB", "DETID", 2, "INVOICE", 1001, "INVDATE", d(2024, 3, 5), "LABNO", "L1", "DESCRIPT", "BRAKE JOB", "HOURS", 2.0, "EACH", 100.0, "PRICE", 200.0, "LINETOTAL", 200.0)
        ' Invoice transactions carry positive totals and payment transactions negative ones.
        ' Payments 5001 and 5002 both point at invoice 1001.
        Ins("TRANS", "CUST_ID", "C1", "TRANSTYPE", "I", "TRANSNO", 4001, "INVOICE", 1001, "INVDATE", d(2024, 3, 5), "TRANSDATE", d(2024, 3, 5), "GST", 15.0, "PST", 24.0, "TOTAL", 339.0)
        Ins("TRANS", "CUST_ID", "C1", "TRANSTYPE", "I", "TRANSNO", 4003, "INVOICE", 1003, "INVDATE", d(2024, 2, 1), "TRANSDATE", d(2024, 2, 1), "GST", 5.0, "PST", 8.0, "TOTAL", 113.0)
        Ins("TRANS", "CUST_ID", "C1", "TRANSTYPE", "P", "TRANSNO", 5001, "INVOICE", 1001, "INVDATE", d(2024, 3, 5), "TRANSDATE", d(2024, 3, 20), "PAYTYPE", "CHEQUE", "CHEQNO", "777", "TOTAL", -139.0)
        Ins("TRANS", "CUST_ID", "C1", "TRANSTYPE", "P", "TRANSNO", 5002, "INVOICE", 1001, "INVDATE", d(2024, 3, 5), "TRANSDATE", d(2024, 3, 25), "PAYTYPE", "VISA", "TOTAL", -20.0)
        ' The CASH rows repeat the two payments by TRANSNO. Receipts total 139 + 20 = 159, plus
        ' the 0.60 fee gives the expected TOTAL RECEIPT $159.60 and VISA $20.60.
        Ins("CASH", "CUST_ID", "C1", "CUSTNAME", "ACME TRUCKING", "AMOUNT", 139.0, "TRANSNO", 5001, "TRANSDATE", d(2024, 3, 20), "CHEQDATE", d(2024, 3, 20), "CHEQNO", "777", "PAYTYPE", "CHEQUE")
        Ins("CASH", "CUST_ID", "C1", "CUSTNAME", "ACME TRUCKING", "AMOUNT", 20.0, "TRANSNO", 5002, "TRANSDATE", d(2024, 3, 25), "CHEQDATE", d(2024, 3, 25), "PAYTYPE", "VISA")
        ' 3% of the 20.00 Visa payment is 0.60, the fee the credit-card list expects.
        Ins("FEES", "CUST_ID", "C1", "TRANSTYPE", "AR", "TRANSNO", 5002, "TRANSDATE", d(2024, 3, 25), "PAYTYPE", "VISA", "PAYAMOUNT", 20.0, "FEEPER", 3.0, "FEEAMOUNT", 0.6, "FEETOTAL", 0.6)
        ' Deposit figures are kept consistent: 100 received, 40 applied, 60 balance.
        Ins("DEPOSIT", "CUST_ID", "C1", "DEPID", 1, "DEPDATE", d(2024, 3, 1), "AMOUNT", 100.0, "APPLIED", 40.0, "BALANCE", 60.0, "PAYTYPE", "CHEQUE")
        Ins("STAFF", "ID", "E1", "FIRSTNAME", "SAM", "LASTNAME", "TECH", "ACTIVE", True, "HOURRATE", 30.0)
        ' E1 works 2 h at 30 on 1001 and 1 h on 1002, giving 3.00 h and $90.00. Against 1001's
        ' 2.00 labour hours worth $200.00, that is the expected $110.00. E2's 1.5 h at 40 on 1002
        ' has no labour against it, hence -$60.00.
        Ins("EMPHOURS", "EMPID", "E1", "EHID", 1, "INVOICE", 1001, "HOURDATE", d(2024, 3, 5), "HOURS", 2.0, "RATE", 30.0, "TOTAL", 60.0, "SERVICEDESC", "BRAKES")
        Ins("EMPHOURS", "EMPID", "E1", "EHID", 2, "INVOICE", 1002, "HOURDATE", d(2024, 3, 10), "HOURS", 1.0, "RATE", 30.0, "TOTAL", 30.0)
        Ins("STAFF", "ID", "E2", "FIRSTNAME", "ANN", "LASTNAME", "WELD", "ACTIVE", True, "HOURRATE", 40.0)
        Ins("EMPHOURS", "EMPID", "E2", "EHID", 3, "INVOICE", 1002, "HOURDATE", d(2024, 3, 10), "HOURS", 1.5, "RATE", 40.0, "TOTAL", 60.0)
        ' The sublet's 80.00 joins the employee cost of 60 on 1001. Labour 200 less 60 less 80
        ' leaves 60, which is 30%. With parts cost 40 (2 × 20), total cost is 180 and profit 120
        ' on 300, which is 40%.
        Ins("SUBLET", "SUBLETNO", 1, "INVOICE", 1001, "SUBDATE", d(2024, 3, 5), "HOURS", 1.0, "PERHOUR", 80.0, "SUBTOTAL", 80.0, "GST", 4.0, "PST", 6.4, "TOTAL", 90.4, "VENDOR", "V1", "VENDORINV", "VI1", "JOBDESC", "ALIGNMENT")
        Ins("WORDER", "ORDERNUM", 2001, "CUST_ID", "C1", "COMPANY", "ACME TRUCKING", "PHONE", "9025550101", "ORDDATE", d(2024, 3, 1), "UNITNO", "U7", "PARTS", 10.0, "LABOUR", 20.0, "SUBTOT", 30.0, "GST", 1.5, "PST", 2.4, "TOTAL", 33.9, "PONUM", "PO9", "GLCODE", "G1", "TRUCKID", 1)
        Ins("WORDDET", "ORDERNUM", 2001, "ORDDETNUM", 1, "JOBDET", "CHECK BRAKES")
        ' The received adjustment of 10 at 20.00 and 35.00 gives the 200.00 cost and 350.00 sale
        ' value the purchase-by-vendor line expects.
        Ins("INADJ", "ADJID", 1, "PARTNO", "P1", "DATEREC", d(2024, 2, 1), "TYPE", "REC", "QTY", 10, "COST", 20.0, "PRICE", 35.0, "TOTALPART", 200.0, "SUBTOT", 200.0, "TOTAL", 200.0, "VENDOR", "V1", "PAYABLEINVOICE", "VI9")
        Ins("COREADJ", "COREADJID", 1, "PARTNO", "P1", "ADJDATE", d(2024, 2, 1), "QTY", 2, "QTYIN", 2, "COST", 15.0, "TOTALCOST", 30.0, "VENDOR", "V1")
        Ins("PO", "PONUM", 3001, "VENDOR", "V1", "PODATE", d(2024, 2, 1), "DELDATE", d(2024, 2, 8))
        ' PO line of 5 ordered, 2 received, at 20.00, which totals 100.00.
        Ins("PODET", "PONUM", 3001, "PODETID", 1, "VENDOR", "V1", "PARTNO", "P1", "PARTSDESC", "BRAKE PAD", "PODATE", d(2024, 2, 1), "QTY", 5, "QTYREC", 2, "PRICE", 20.0, "TOTAL", 100.0)
        Ins("DECINV", "DECAL", "D55", "CUST_ID", "C1", "COMPANY", "ACME TRUCKING", "INSDATE", d(2024, 6, 30), "MVDATE", d(2025, 6, 30), "UNITNO", "U7", "PLATENO", "PL7", "REGNO", "R7", "TRUCKID", 1, "EMP_ID", "E1")
        Ins("TROWN", "TROWNID", 1, "TRUCKID", 1, "CUST_ID", "C1", "COMPANY", "FIRST BANK", "AMOUNT", 5000.0, "FROMDATE", d(2024, 1, 1), "TODATE", d(2026, 1, 1))
        Ins("SCHED", "APPOINTMENTID", "A1", "CUST_ID", "C1", "UNITNO", "U7", "SUBJECT", "PM SERVICE", "STARTDATE", New Date(2024, 4, 1, 9, 0, 0), "ENDDATE", New Date(2024, 4, 1, 10, 0, 0))
        Ins("MAINTSCH", "MAINTID", 1, "TRUCKID", 1, "SCHDATE", d(2024, 5, 1), "MAINTDESC", "OIL CHANGE")
    End Sub

    ''' <summary>Each report, run on the seeded records, shows the line those records make.</summary>
    <Theory>
    <InlineData("MnuReportsStatements", "ACME TRUCKING")>
    <InlineData("MnuReportsALLInvoiceList", "ACME TRUCKING Mar 05, 2024 1001 100.00 200.00 0.00 300.00 15.00 24.00 0.00 0.00 339.00 180.00 CLOSED")>
    <InlineData("MnuReportsInvListClosed", "TOTAL INVOICED: $339.00 TOTAL PAID: $159.00 BALANCE: $180.00")>
    <InlineData("MnuReportsInvoiceListOpen", "Mar 10, 2024 1002 $50.00 $0.00 $0.00 $50.00 $2.50 $4.00 $0.00 $56.50")>
    <InlineData("MnuReportsInvListClosedInvNum", "Mar 05, 2024 1001 $100.00 $200.00 $0.00 $300.00 $15.00 $24.00 $0.00 $0.00 $339.00 $180.00")>
    <InlineData("MnuReportsInvoiceListDueDate", "Apr 04, 2024 1001 Mar 05, 2024 $100.00 $200.00 $0.00 $300.00 $0.00 $339.00 $180.00")>
    <InlineData("MnuReportsInvoiceListByGLCode", "G1 TOTALS: $100.00 $200.00 $300.00 $15.00 $24.00 $339.00")>
    <InlineData("MnuReportsInvoiceListByCustomerUnit", "CUSTOMER UNIT TOTALS: $150.00 $200.00 $350.00 $17.50 $28.00 $395.50 $236.50 $236.50")>
    <InlineData("MnuReportsAgedAr", "Mar 05, 2024 1001 $339.00 0.00 0.00 0.00 $180.00 $180.00")>
    <InlineData("MnuReportsOutInvoicebyCust", "CUSTOMER TOTALS: $150.00 $200.00 $350.00 $17.50 $28.00 $395.50 $236.50 $236.50")>
    <InlineData("MnuReportsOutStandingbyCust", "C1 ACME TRUCKING (902) 555-0101 JOE $180.00 Mar 25,2024 $20.00")>
    <InlineData("MnuReportsSalesRanking", "C1 ACME TRUCKING 1 $339.00 $180.00")>
    <InlineData("MnuReportsSalesSummary", "Amount Paid $$: $159.00")>
    <InlineData("MnuReportsBadDebtListbyCust", "C1 ACME TRUCKING (902) 555-0101 JOE $113.00")>
    <InlineData("MnuReportsBadDebtListbyDate", "1003 Feb 01, 2024 Apr 15, 2024 C1 ACME TRUCKING 113.00 0.00 113.00")>
    <InlineData("MnuReportsEmployeeHoursCost", "EMPLOYEE TOTALS: 3.00 $90.00 2.00 $200.00 $110.00")>
    <InlineData("MnuReportsEmployeeHoursCost", "EMPLOYEE TOTALS: 1.50 $60.00 0.00 $0.00 -$60.00")>
    <InlineData("MnuReportsEmployeeHoursList", "1001 Mar 05, 2024 2.00 $30.00 $60.00 BRAKES")>
    <InlineData("MnuReportsSubLetJobs", "1001 Mar 05, 2024 1.00 $80.00 $80.00 $4.00 $6.40 $90.40 VI1 ALIGNMENT")>
    <InlineData("MnuReportsInvoiceCostProfit", "Mar 10, 2024 1002 $50.00 $0.00 $50.00 100.00%")>
    <InlineData("MnuReportsInvoiceCostProfit", "Mar 05, 2024 1001 $100.00 $40.00 $60.00 60.00% $200.00 $60.00 $80.00 $60.00 30.00% $300.00 $180.00 $120.00 40.00%")>
    <InlineData("MnuReportsInvoiceSalesDetailTaxes", "Mar 05, 2024 1001 $300.00 $15.00 $24.00 $0.00 $0.00 $0.00 $0.00 $339.00")>
    <InlineData("MnuReportsSalesSummaryTaxes", "Total $$: $452.60 ($113.00) $339.60")>
    <InlineData("MnuReportsSales", "Mar 05, 2024 1001 $300.00 $15.00 $24.00 $0.00 $339.00 $159.00 $180.00")>
    <InlineData("MnuReportsInvoicePaidListByCustomer", "CUSTOMER TOTALS: $339.00 $7.03 $11.26 $0.00 $159.00")>
    <InlineData("MnuReportsPaidUnPaidList", "TOTAL INVOICED: $339.00 TOTAL PAID: $159.00 BALANCE: $180.00")>
    <InlineData("MnuReportsRecieptsDetailList", "TOTAL RECEIPT: $159.60")>
    <InlineData("MnuReportsReceiptsSummaryList", "VISA $20.60")>
    <InlineData("MnuReportsReceiptsDeposits", "Mar 01, 2024 C1 ACME TRUCKING $100.00 $40.00 $60.00")>
    <InlineData("MnuReportsReceiptsCreditCardsList", "C1 ACME TRUCKING Mar 25, 2024 VISA $0.60")>
    <InlineData("MnuReportsInvLabCode", "Mar 05, 2024 1001 $200.00 BRAKE JOB")>
    <InlineData("MnuReportsQWOList", "ACME TRUCKING C1 Mar 01, 2024 2001 U7 $33.90 G1 PO9")>
    <InlineData("MnuReportsWOListToInvoice", "ACME TRUCKING C1 U7 PO9 Mar 01, 2024 2001 $33.90")>
    <InlineData("MnuReportsWOOpenList", "ACME TRUCKING 2001 (902) 555-0101 Mar 01, 2024 U7 PO9")>
    <InlineData("MnuReportsWorkOrderDetailList", "Mar 01, 2024 2001 $10.00 $20.00 $30.00 $1.50 $2.40 $0.00 $0.00 $33.90 G1 PO9 U7")>
    <InlineData("MnuReportsWorkOrderList", "ACME TRUCKING C1 U7 PO9 Mar 01, 2024 2001")>
    <InlineData("MnuReportsTableCustomer", "C1 ACME TRUCKING (902) 555-0101 JOE")>
    <InlineData("MnuReportsTableLabour", "L1 BRAKE JOB $95.00")>
    <InlineData("MnuReportsTableVendor", "V1 BOLT SUPPLY (902) 555-0202 ANN")>
    <InlineData("MnuReportsPartsInventory", "P1 BRAKE PAD 123 F100 $35.00 10 350.00")>
    <InlineData("MnuReportsPartsCategory", "CAT1 Inventory Items: 1 $350.00")>
    <InlineData("MnuReportsPartsCoreList", "P1 BRAKE PAD V1 F100 $15.00 2 30.00")>
    <InlineData("MnuReportsPartsCoreTrans", "V1 Feb 01, 2024 ADJUSTMENT 2 $15.00 $30.00")>
    <InlineData("MnuReportsPartsCostList", "P1 BRAKE PAD F100 10 $20.00 $200.00")>
    <InlineData("MnuReportsPartsInvoice", "Parts Payable Invoice Detail")>
    <InlineData("MnuReportsPartsLocation", "A1 P1 BRAKE PAD F100 $35.00 10 350.00")>
    <InlineData("MnuReportsPartsOutstandingCore", "V1 Feb 01, 2024 P1 2 $15.00 $30.00")>
    <InlineData("MnuReportsPartsPOList", "3001 V1 Feb 01, 2024 Feb 08, 2024 P1 5 2 0 $20.00 $100.00 OPEN")>
    <InlineData("MnuReportsPartsPurchasebyVendor", "P1 Feb 01, 2024 REC 10 $20.00 $200.00 $35.00 $350.00 VI9 OPEN")>
    <InlineData("MnuReportsPartsReorderList", "P1 BRAKE PAD F100 $20.00 10 V1")>
    <InlineData("MnuReportsPartsSalesList", "P1 BRAKE PAD 123 F100 $100.00 Mar 05, 2024 1001")>
    <InlineData("MnuReportsPartsSalesPurchase", "TOTALS: $0.00 $100.00")>
    <InlineData("MnuReportsPartsTransaction", "Mar 05, 2024 OUT 2 $20.00 $40.00 $50.00 $100.00 $60.00 1001")>
    <InlineData("MnuReportsDecalCustomerTruckList", "MACK 0 PL7 U7 VIN7 R7 Jun 30, 2024 1002")>
    <InlineData("MnuReportsDecalExpiryFromVehicle", "Jun 30, 2024 D55 ACME TRUCKING U7 PL7 VIN7 R7 MACK (902) 555-0101")>
    <InlineData("MnuReportsDecalInspection", "D55 Jun 30, 2024 Jun 30, 2025 R7 PL7 ACME TRUCKING TECH, SAM")>
    <InlineData("MnuReportsMVExpiry", "Jun 30, 2025 D55 ACME TRUCKING U7 PL7 R7 (902) 555-0101")>
    <InlineData("MnuReportsLeinVehicleLeinHolders", "Jan 01, 2024 Jan 01, 2026 U7 PL7 VIN7 $5,000.00 FIRST BANK")>
    <InlineData("MnuReportsLienInvoices", "TOTAL INVOICED: $339.00 TOTAL PAID: $159.00 BALANCE: $180.00 TOTAL # OF INVOICES: 1")>
    <InlineData("MnuReportsAppointments", "Apr 01,2024 09:00:00 AM Apr 01,2024 10:00:00 AM U7 C1 ACME TRUCKING (902) 555-0101")>
    <InlineData("MnuReportsScheduleMaint", "May 01, 2024 OIL CHANGE ACME TRUCKING U7 (902) 555-0101")>
    <InlineData("MnuReportsMiscFaxCover", "FAX")>
    <InlineData("MnuReportsMiscInspections", "INSPECTION SHEET")>
    <InlineData("MnuReportsCashCustomerSalesOutstanding", "GRAND TOTALS: $0.00 $0.00 $0.00 $0.00 $0.00 $0.00 $0.00 $0.00")>
    Public Sub ReportShowsItsLines(ByVal menu As String, ByVal expected As String)
        ' Seed runs inside Try so CloseCompany still runs when seeding or the report throws. Each
        ' InlineData row, including the repeated menu names, runs as a separate case with its own
        ' seeding.
        OpenCompany()
        Try
            Seed()
            ' Runs of spaces collapse to one, so expected strings do not depend on column padding
            ' in the preview text. For example, the paid-by-customer taxes $7.03 and $11.26 equal
            ' 15 and 24 scaled by 159/339.
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport(menu), " +", " ")
            ' Any recorded ERROR line fails the case even when the expected text is present.
            Assert.DoesNotContain("ERROR:", s)
            Assert.Contains(expected, s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>The over-60-days aging list leaves out an invoice exactly 60 days old and lists it a day later.</summary>
    <Fact>
    Public Sub AgingOverDaysStartsAfterColumnThree()
        OpenCompany()
        Try
            Seed()
            ' The from date stays at 2000-01-01 and only the to date moves. Invoice 1001, dated
            ' Mar 5, 2024, is 60 days old on May 4 and 61 on May 5.
            Dim run = Function(days As Integer) RunReport("MnuReportsAgedAr", Sub(f)
                                                                                  Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DToDate").Value = New Date(2024, 3, 5).AddDays(days)
                                                                                  Ctl(Of CheckBox)(f, "ChkOver45").Checked = True
                                                                              End Sub)
            ' 1001 must be missing at exactly 60 days and present at 61, which pins the boundary
            ' to strictly more than 60.
            Assert.DoesNotContain("1001", run(60))
            Assert.Contains("1001", run(61))
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>The G/L code list for a unit number lists that unit's invoices only.</summary>
    <Fact>
    Public Sub GlCodeListKeepsToTheUnit()
        OpenCompany()
        Try
            Seed()
            ' Invoice 1004 shares G/L code G1 but sits on unit U8, so only the unit filter can
            ' keep it out.
            Ins("INVOICE", "INVOICE", 1004, "CUST_ID", "C1", "INVDATE", New Date(2024, 3, 6), "INVSTAT", "CLOSED", "TOTAL", 10.0, "UNITNO", "U8", "GLCODE", "G1")
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsInvoiceListByGLCode", Sub(f) Ctl(Of TextBox)(f, "TxtUnitNo").Text = "U7"), " +", " ")
            ' The spaces around the numbers stop a match inside a longer figure.
            Assert.Contains(" 1001 ", s)
            Assert.DoesNotContain(" 1004 ", s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>The lien box keeps the invoices linked to a lien when ticked, the others when not.</summary>
    <Fact>
    Public Sub LienBoxSplitsTheInvoices()
        OpenCompany()
        Try
            ' No Seed here. 1001 carries a lien id, while 1002 gets the default 0 from Ins, so the
            ' two invoices fall on opposite sides of the box.
            Ins("INVOICE", "INVOICE", 1001, "CUST_ID", "C1", "INVDATE", New Date(2024, 3, 5), "INVSTAT", "CLOSED", "TOTAL", 339.0, "LEINID", 1)
            Ins("INVOICE", "INVOICE", 1002, "CUST_ID", "C1", "INVDATE", New Date(2024, 3, 10), "INVSTAT", "CLOSED", "TOTAL", 56.5)
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsLienInvoices", Sub(f) Ctl(Of CheckBox)(f, "ChkLien").Checked = True), " +", " ")
            Assert.Contains("Mar 05, 2024 1001 ", s)
            Assert.DoesNotContain(" 1002 ", s)
            ' The second run leaves ChkLien as the screen opens it, so the unticked result depends
            ' on that starting state.
            s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsLienInvoices"), " +", " ")
            Assert.Contains("Mar 10, 2024 1002 ", s)
            Assert.DoesNotContain(" 1001 ", s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>The invoice list by customer and unit for all customers counts the last customer in the grand totals.</summary>
    <Fact>
    Public Sub CustomerUnitListGrandTotalsCountTheLastCustomer()
        OpenCompany()
        Try
            Seed()
            ' Customer C2 adds a 10.00 parts-only invoice. The grand totals become 150 + 10 = 160
            ' parts, 350 + 10 = 360 subtotal, 395.50 + 10 = 405.50 total and 236.50 + 10 = 246.50
            ' owing.
            Ins("INVOICE", "INVOICE", 1005, "CUST_ID", "C2", "INVDATE", New Date(2024, 3, 7), "INVSTAT", "CLOSED", "PARTS", 10.0, "SUBTOT", 10.0, "TOTAL", 10.0, "OUTSTAND", 10.0, "UNITNO", "U9")
            ' Blanking the customer code runs the list for every customer instead of C1 only.
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsInvoiceListByCustomerUnit", Sub(f) Ctl(Of TextBox)(f, "TxtCust_Code").Text = ""), " +", " ")
            Assert.Contains("GRAND TOTALS: $160.00 $200.00 $360.00 $17.50 $28.00 $405.50 $246.50 $246.50", s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>With Current Items Only unticked and no part or category, the parts sales and
    ''' purchase list counts an inactive part too.</summary>
    <Fact>
    Public Sub PartsSalesPurchaseKeepsInactivePartsWhenUnticked()
        OpenCompany()
        Try
            Seed()
            Ins("PARTS", "PARTNO", "P9", "DESCRIPT", "OLD BELT", "CATCODE", "CAT1", "ACTIVE", False)
            ' The inactive part P9 is invoiced at 40.00. Added to P1's seeded 100.00, that gives
            ' the expected 140.00 in the sales column.
            Ins("INVPART", "DETID", 9, "INVOICE", 1001, "INVDATE", New Date(2024, 3, 5), "PARTNO", "P9", "QTY", 1, "PRICE", 40.0, "TOTAL", 40.0)
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsPartsSalesPurchase", Sub(f) Ctl(Of CheckBox)(f, "ChkActive").Checked = False), " +", " ")
            Assert.Contains("TOTALS: $0.00 $140.00", s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>The core transaction list totals each core part on its own: received cores
    ''' count in, and the second part's totals leave out the first's.</summary>
    <Fact>
    Public Sub CoreTransTotalsEachPart()
        OpenCompany()
        Try
            Ins("PARTS", "PARTNO", "P1", "DESCRIPT", "BRAKE PAD", "ACTIVE", True, "COREPART", True, "COREPRICE", 15.0)
            Ins("PARTS", "PARTNO", "P2", "DESCRIPT", "STARTER", "ACTIVE", True, "COREPART", True, "COREPRICE", 10.0)
            ' P1's cores come from the invoice (3) and the adjustment (2), giving 5 at 15.00 =
            ' 75.00. P2 has only its adjustment, 1 at 10.00.
            Ins("INVPART", "DETID", 1, "INVOICE", 1001, "INVDATE", New Date(2024, 3, 5), "PARTNO", "P1", "QTY", 3, "COREQTY", 3)
            Ins("COREADJ", "COREADJID", 1, "PARTNO", "P1", "ADJDATE", New Date(2024, 2, 1), "QTY", 2, "COST", 15.0, "VENDOR", "V1")
            Ins("COREADJ", "COREADJID", 2, "PARTNO", "P2", "ADJDATE", New Date(2024, 2, 1), "QTY", 1, "COST", 10.0, "VENDOR", "V1")
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsPartsCoreTrans"), " +", " ")
            ' Both assertions share the same label, so each part's line must carry its own totals
            ' rather than running ones.
            Assert.Contains("Core Part Code TOTALS: 5 $75.00", s)
            Assert.Contains("Core Part Code TOTALS: 1 $10.00", s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>The parts transaction list shows a returned part's cost once in parentheses.</summary>
    <Fact>
    Public Sub PartsTransactionReturnCostInParentheses()
        OpenCompany()
        Try
            Ins("PARTS", "PARTNO", "P1", "DESCRIPT", "BRAKE PAD", "ACTIVE", True)
            ' A return of 2 at 40.00 is expected to show its quantity and cost in parentheses,
            ' with the cost appearing once.
            Ins("PARTRDET", "RETDETID", 1, "PARTNO", "P1", "RETDATE", New Date(2024, 2, 1), "VENDOR", "V1", "QTY", 2, "PRICE", 40.0)
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsPartsTransaction"), " +", " ")
            Assert.Contains("V1 Feb 01, 2024 RETURNS (2) $40.00 ($40.00)", s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>The parts transaction list totals each part under its lines, the second part's
    ''' totals leaving out the first's.</summary>
    <Fact>
    Public Sub PartsTransactionTotalsEachPart()
        OpenCompany()
        Try
            Ins("PARTS", "PARTNO", "P1", "DESCRIPT", "BRAKE PAD", "ACTIVE", True)
            Ins("PARTS", "PARTNO", "P2", "DESCRIPT", "STARTER", "ACTIVE", True)
            ' P1 takes 10 at cost 20.00 and price 35.00, giving 200.00 and 350.00. P2 takes 1 at
            ' 10.00 and 15.00.
            Ins("INADJ", "ADJID", 1, "PARTNO", "P1", "DATEREC", New Date(2024, 2, 1), "TYPE", "REC", "QTY", 10, "COST", 20.0, "PRICE", 35.0, "VENDOR", "V1")
            Ins("INADJ", "ADJID", 2, "PARTNO", "P2", "DATEREC", New Date(2024, 2, 1), "TYPE", "REC", "QTY", 1, "COST", 10.0, "PRICE", 15.0, "VENDOR", "V1")
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsPartsTransaction"), " +", " ")
            Assert.Contains("Part Code TOTALS: 10 $200.00 $350.00", s)
            Assert.Contains("Part Code TOTALS: 1 $10.00 $15.00", s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>On an empty data file a report shows its headings and zero totals; the statement
    ''' asks for its customer.</summary>
    <Fact>
    Public Sub EmptyDataGivesEmptyReportOrMessage()
        OpenCompany()
        Try
            ' Without Seed, the closed-invoice list must still render and show zero totals.
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsInvListClosed"), " +", " ")
            Assert.Contains("TOTAL INVOICED: $0.00 TOTAL PAID: $0.00 BALANCE: $0.00", s)
            ' Assert.Equal on the whole result means the message is the only thing shown: no
            ' preview or other form appears when the customer code is blank.
            s = RunReport("MnuReportsStatements", Sub(f) Ctl(Of TextBox)(f, "TxtCust_Code").Text = "")
            Assert.Equal("MSG: Customer Code Required!", s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>A new data file has no payment types: the fees list still shows its zero total.</summary>
    <Fact>
    Public Sub FeesListRunsWithoutPaymentTypes()
        OpenCompany()
        Try
            ' No Seed, so the PAYTYPE table is empty. The fee list must still finish without an
            ' error line and show a zero total.
            Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport("MnuReportsReceiptsCreditCardsList"), " +", " ")
            Assert.DoesNotContain("ERROR:", s)
            Assert.Contains("CREDIT CARD PROCESSING FEE INCLUDED IN TOTAL RECEIPT: $0.00", s)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>So do the receipts detail and summary lists, each with its zero breakdown total.</summary>
    <Fact>
    Public Sub ReceiptListsRunWithoutPaymentTypes()
        OpenCompany()
        Try
            ' Both receipt menus run against the same unseeded data, and each gets its own error
            ' check and zero-total check.
            For Each menu In {"MnuReportsRecieptsDetailList", "MnuReportsReceiptsSummaryList"}
                Dim s = System.Text.RegularExpressions.Regex.Replace(RunReport(menu), " +", " ")
                Assert.DoesNotContain("ERROR:", s)
                Assert.Contains("TOTAL RECEIPT: $0.00", s)
            Next
        Finally
            CloseCompany()
        End Try
    End Sub
End Class
