Imports System.Reflection

''' <summary>
''' The Reports menu: each item opens its selection screen from FrmMain; the test sets a wide date
''' range, presses Preview and reads what the preview (or the screen's message) shows.
''' </summary>
Public Class ReportsTests

    ''' <summary>The text of a Mono message box (a form in Application.OpenForms).</summary>
    Private Shared Function MsgText(ByVal f As Form) As String
        Dim fi = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(fi Is Nothing, f.Text, CStr(fi.GetValue(f)))
    End Function

    ''' <summary>
    ''' Clicks the menu item, and on the screen it opens sets the dates, runs setup and presses
    ''' Preview; every preview and message box is read and closed. Returns what they showed.
    ''' </summary>
    Private Shared Function RunReport(ByVal menu As String, Optional ByVal setup As Action(Of Form) = Nothing) As String
        Dim shown As New List(Of String)
        Dim m As New FrmMain
        Dim done As Boolean = False
        Dim screen As Form = Nothing
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Dim dlg As New Timer With {.Interval = 100}
        Dim scr As New Timer With {.Interval = 150}
        AddHandler dlg.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If Not f.Visible Then Continue For
                                     If TypeOf f Is PreviewNew Then
                                         shown.Add(C1.Win.C1Preview.C1PrintPreviewControl.LastShownText)
                                         f.DialogResult = DialogResult.OK
                                     ElseIf screen IsNot Nothing AndAlso f IsNot screen AndAlso f IsNot m AndAlso Not before.Contains(f) AndAlso f.GetType.Name <> "MessageBoxForm" Then
                                         shown.Add("FORM: " & f.GetType.Name)
                                         f.DialogResult = DialogResult.Cancel
                                     ElseIf f.GetType.Name = "MessageBoxForm" Then
                                         shown.Add("MSG: " & MsgText(f))
                                         Dim b = f.Controls.OfType(Of Button).OrderBy(Function(x) x.Left).First()
                                         b.PerformClick()
                                     End If
                                 Next
                             End Sub
        AddHandler scr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If f Is m OrElse before.Contains(f) OrElse Not f.Visible OrElse TypeOf f Is PreviewNew OrElse f.GetType.Name = "MessageBoxForm" Then Continue For
                                     scr.Stop()
                                     screen = f
                                     Try
                                         For Each c In f.Controls.Find("C1DFromDate", True)
                                             DirectCast(c, C1.Win.C1Input.C1DateEdit).Value = New Date(2000, 1, 1)
                                         Next
                                         For Each c In f.Controls.Find("C1DToDate", True)
                                             DirectCast(c, C1.Win.C1Input.C1DateEdit).Value = New Date(2030, 12, 31)
                                         Next
                                         If setup IsNot Nothing Then setup(f)
                                         Dim btn = f.Controls.Find("BtnPreview", True)
                                         If btn.Length > 0 Then DirectCast(btn(0), Button).PerformClick()
                                     Catch ex As Exception
                                         shown.Add("ERROR: " & ex.ToString)
                                     End Try
                                     f.DialogResult = DialogResult.OK
                                     f.Close()
                                     done = True
                                     Exit For
                                 Next
                             End Sub
        Dim onErr As Threading.ThreadExceptionEventHandler = Sub(o, e) shown.Add("ERROR: " & e.Exception.ToString)
        AddHandler Application.ThreadException, onErr
        dlg.Start()
        scr.Start()
        Try
            DirectCast(GetType(FrmMain).GetProperty(menu, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(m), ToolStripMenuItem).PerformClick()
            ' A screen shown modeless: wait for the timers to run it.
            Dim t0 = Now
            While Not done AndAlso (Now - t0).TotalSeconds < 20
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        Finally
            scr.Stop()
            dlg.Stop()
            RemoveHandler Application.ThreadException, onErr
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If Not before.Contains(f) Then f.Dispose()
            Next
            m.Dispose()
        End Try
        Assert.True(done, menu & " opened no screen")
        Return String.Join(Environment.NewLine, shown)
    End Function

    <Theory>
    <InlineData("MnuReportsStatements")>
    <InlineData("MnuReportsALLInvoiceList")>
    <InlineData("MnuReportsInvListClosed")>
    <InlineData("MnuReportsInvoiceListOpen")>
    <InlineData("MnuReportsInvListClosedInvNum")>
    <InlineData("MnuReportsInvoiceListDueDate")>
    <InlineData("MnuReportsInvoiceListByGLCode")>
    <InlineData("MnuReportsInvoiceListByCustomerUnit")>
    <InlineData("MnuReportsAgedAr")>
    <InlineData("MnuReportsOutInvoicebyCust")>
    <InlineData("MnuReportsOutStandingbyCust")>
    <InlineData("MnuReportsSalesRanking")>
    <InlineData("MnuReportsSalesSummary")>
    <InlineData("MnuReportsBadDebtListbyCust")>
    <InlineData("MnuReportsBadDebtListbyDate")>
    <InlineData("MnuReportsEmployeeHoursCost")>
    <InlineData("MnuReportsEmployeeHoursList")>
    <InlineData("MnuReportsSubLetJobs")>
    <InlineData("MnuReportsInvoiceCostProfit")>
    <InlineData("MnuReportsInvoiceSalesDetailTaxes")>
    <InlineData("MnuReportsSalesSummaryTaxes")>
    <InlineData("MnuReportsSales")>
    <InlineData("MnuReportsInvoicePaidListByCustomer")>
    <InlineData("MnuReportsPaidUnPaidList")>
    <InlineData("MnuReportsRecieptsDetailList")>
    <InlineData("MnuReportsReceiptsSummaryList")>
    <InlineData("MnuReportsReceiptsDeposits")>
    <InlineData("MnuReportsReceiptsCreditCardsList")>
    <InlineData("MnuReportsInvLabCode")>
    <InlineData("MnuReportsQWOList")>
    <InlineData("MnuReportsWOListToInvoice")>
    <InlineData("MnuReportsWOOpenList")>
    <InlineData("MnuReportsWorkOrderDetailList")>
    <InlineData("MnuReportsWorkOrderList")>
    <InlineData("MnuReportsTableCustomer")>
    <InlineData("MnuReportsTableLabour")>
    <InlineData("MnuReportsTableVendor")>
    <InlineData("MnuReportsPartsInventory")>
    <InlineData("MnuReportsPartsCategory")>
    <InlineData("MnuReportsPartsCoreList")>
    <InlineData("MnuReportsPartsCoreTrans")>
    <InlineData("MnuReportsPartsCostList")>
    <InlineData("MnuReportsPartsInvoice")>
    <InlineData("MnuReportsPartsLocation")>
    <InlineData("MnuReportsPartsOutstandingCore")>
    <InlineData("MnuReportsPartsPOList")>
    <InlineData("MnuReportsPartsPurchasebyVendor")>
    <InlineData("MnuReportsPartsReorderList")>
    <InlineData("MnuReportsPartsSalesList")>
    <InlineData("MnuReportsPartsSalesPurchase")>
    <InlineData("MnuReportsPartsTransaction")>
    <InlineData("MnuReportsDecalCustomerTruckList")>
    <InlineData("MnuReportsDecalExpiryFromVehicle")>
    <InlineData("MnuReportsDecalInspection")>
    <InlineData("MnuReportsMVExpiry")>
    <InlineData("MnuReportsLeinVehicleLeinHolders")>
    <InlineData("MnuReportsLienInvoices")>
    <InlineData("MnuReportsAppointments")>
    <InlineData("MnuReportsScheduleMaint")>
    <InlineData("MnuReportsMiscLetterHead")>
    <InlineData("MnuReportsMiscFaxCover")>
    <InlineData("MnuReportsMiscInspections")>
    <InlineData("MnuReportsCashCustomerSalesOutstanding")>
    Public Sub ReportRunsOnEmptyData(ByVal menu As String)
        OpenCompany()
        Try
            Dim s = RunReport(menu)
            Console.WriteLine("=== " & menu & vbLf & s)
            Assert.DoesNotContain("ERROR:", s)
        Finally
            CloseCompany()
        End Try
    End Sub
End Class
