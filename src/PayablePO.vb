' A Windows form that records one accounts-payable invoice against a purchase order and inserts it
' as a new PAYABLE row. The constructor keeps the vendor, invoice and PO number. On load, the A/P
' type list is filled from APTYPE, the fields are reset to defaults, and the vendor's name and tax
' flags are read from VENDOR. Each edit of an amount field or a tax checkbox reruns CalcTaxes,
' which derives GST, PST, the subtotal and the total from the controls. Save writes whatever those
' controls hold at that moment.
Option Strict Off
Option Explicit On
Imports VistaDB.Provider
Imports VistaDB.DDA

Public Class PayablePO
    Inherits System.Windows.Forms.Form

    Private cVendor As String
    Private cInvoiceNum As String
    ''' <summary>
    ''' Set only in the constructor and written to the PONum column on save.
    ''' </summary>
    Private ReadOnly nPoNum As Long

    Public Sub New(ByVal cVend As String, ByVal cInv As String, ByVal nPo As Long)
        InitializeComponent()
        ' Vendor and invoice are trimmed and uppercased; calling ToString on a Nothing argument
        ' throws, so callers must pass strings.
        cVendor = cVend.ToString.Trim.ToUpper
        cInvoiceNum = cInv.ToString.Trim.ToUpper
        nPoNum = nPo
    End Sub

    ''' <summary>
    ''' Recomputes the taxes and totals from the current control values. Example: Amount 100,
    ''' Discount 10, Levy 5, GST rate 0.05 with GSTONLEVY on, PST unchecked, Freight 10. Then
    ''' taxable is 90, GST is 4.50 + 0.25 = 4.75 and PST is 0. The subtotal is 90 + 4.75 + 0 + 5 =
    ''' 99.75, the total is 109.75, and the label shows $95.00.
    ''' </summary>
    Private Sub CalcTaxes()
        Dim nTaxable As Double
        Dim nGst As Double
        Dim nPst As Double
        Dim dCalcDate As Date
        Dim nLevy As Double

        ' Tax rates are looked up by invoice date, falling back to today when the date is blank.
        If Not C1DInvDate.ValueIsDbNull Then
            dCalcDate = CDate(C1DInvDate.Value)
        Else
            dCalcDate = Now.Date
        End If
        nLevy = CDbl(C1NLevy.Value)
        nTaxable = CDbl(C1NAmount.Value)
        ' The discount lowers the taxable base before any tax is applied; Option Strict Off lets
        ' the control's Value be used directly.
        nTaxable = nTaxable - C1NDisCount.Value
        nGst = CDbl(C1NGST.Value)
        nPst = CDbl(C1NPst.Value)
        ' Three cases per tax: unchecked forces zero, checked with manual mode keeps the amount
        ' the user typed, checked without manual mode computes it from the rate.
        If ChkChgGst.Checked Then
            If Not ChkCalcTax.Checked Then
                nGst = nTaxable * GetGSTPercent(dCalcDate)
                ' A system setting decides whether the levy is also taxed at the same rate.
                If ReturnSysValueBoolean("GSTONLEVY") Then
                    nGst = nGst + (nLevy * GetGSTPercent(dCalcDate))
                End If
            End If
        Else
            nGst = 0.0#
        End If
        If ChkChgPst.Checked Then
            If Not ChkCalcTax.Checked Then
                nPst = nTaxable * GetPSTPercent(dCalcDate)
                If ReturnSysValueBoolean("PSTONLEVY") Then
                    nPst = nPst + (nLevy * GetPSTPercent(dCalcDate))
                End If
            End If
        Else
            nPst = 0.0#
        End If
        ' Taxes are rounded to cents before summing, so the subtotal matches the displayed tax
        ' amounts.
        nGst = Math.Round(nGst, 2)
        nPst = Math.Round(nPst, 2)
        C1NSubTot.Value = Math.Round(nTaxable + nGst + nPst + nLevy, 2)
        ' Freight and other amounts are added only to the total and are never taxed.
        C1NTotal.Value = Math.Round(nTaxable + nGst + nPst + nLevy + C1NFreight.Value + C1NOtherAmt.Value, 2)
        ' Writing back rounds any manually typed tax to cents as well.
        C1NPst.Value = nPst
        C1NGST.Value = nGst
        Dim nPreTax As Double = nTaxable + nLevy
        LblTaxable.Text = Format(nPreTax, "$##,###,##0.00")
    End Sub

    ''' <summary>
    ''' Prepares the form for a new entry: tax labels, zeroed amounts, defaults, then the vendor
    ''' lookup.
    ''' </summary>
    Private Sub LoadPayableRec()
        ' The PST captions use iPstText; the GST captions use GetTaxText for today but only when
        ' iGstText is non-blank.
        If Not iPstText.ToString.Trim.Equals(String.Empty) Then
            ChkChgPst.Text = "Charge " & iPstText.ToString
            LblPst.Text = iPstText.ToString.Trim & ":"
        End If
        If Not iGstText.ToString.Trim.Equals(String.Empty) Then
            ChkChgGst.Text = "Charge " & GetTaxText("GST", Now.Date).ToString.Trim
            LblGst.Text = GetTaxText("GST", Now.Date).ToString.Trim & ":"
        End If
        LblVendor.ResetText()
        LblTaxable.ResetText()
        LblChg.Text = "Updated on:"

        ' initialize to blank
        C1NAmount.Value = 0
        C1NSubTot.Value = 0
        C1NFreight.Value = 0
        C1NOtherAmt.Value = 0
        C1NPst.Value = 0
        C1NTotal.Value = 0
        C1NDisCount.Value = 0
        C1NGST.Value = 0
        C1NLevy.Value = 0
        TxtDescript.Text = ""
        TxtVendor.Text = cVendor.ToString
        TxtInvoiceNum.Text = cInvoiceNum.ToString
        ' These defaults stand only until LoadVendorInfo applies the vendor's own flags; each
        ' change fires CalcTaxes, which is harmless while the amounts are zero.
        ChkChgPst.Checked = False
        ChkChgGst.Checked = True
        ChkCalcTax.Checked = False
        C1DInvDate.Value = Now.Date
        C1DDueDate.Value = DateAdd(DateInterval.Day, 30, Now.Date)
        ' Prefers the PARTS type, otherwise the first item; nothing is selected if the list is
        ' empty.
        If C1CApCode.FindStringExact("PARTS") >= 0 Then
            C1CApCode.SelectedIndex = C1CApCode.FindStringExact("PARTS")   'default
        ElseIf C1CApCode.ListCount > 0 Then
            C1CApCode.SelectedIndex = 0
        End If

        ' Must follow the TxtVendor assignment above, because the lookup reads the vendor code
        ' from that box.
        LoadVendorInfo()
        LblChg.ResetText()

        ' Vendor and invoice come from the caller and are locked so the saved row matches them.
        TxtVendor.Enabled = False
        TxtInvoiceNum.Enabled = False

    End Sub

    ''' <summary>
    ''' Reads the vendor's name and GST/PST flags and applies them to the form.
    ''' </summary>
    Private Sub LoadVendorInfo()
        cVendor = TxtVendor.Text.ToString.Trim
        ' The key used for the query, and the cVendor field itself, is the trimmed code after
        ' FillInSpace with width 20.
        cVendor = FillInSpace(cVendor.ToString, 20)

        Dim VNdb As New DataSet
        Dim Vendb As VistaDBDataAdapter

        Dim bTrying As Boolean = True
        Dim cQryString As String
        cQryString = "SELECT VENDOR, NAME, CHGGST, CHGPST"
        cQryString = cQryString.ToString & " FROM VENDOR WHERE VENDOR = @VENDOR"
        ' The query is retried until the fill succeeds or the user cancels, showing the error
        ' message after each failure.
        While bTrying = True
            Try
                Vendb = New VistaDBDataAdapter
                Vendb.SelectCommand = New VistaDBCommand(cQryString.ToString, TConn)
                Vendb.SelectCommand.Parameters.AddWithValue("@VENDOR", cVendor.ToString)
                Vendb.Fill(VNdb, "VENDOR")
                bTrying = False
                Vendb.Dispose()
            Catch myException As Exception
                If MsgBox(myException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vendor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bTrying = False
                    ' On cancel an empty VENDOR table is added, so the loop below runs zero times
                    ' and the defaults remain.
                    If Not VNdb.Tables.Contains("VENDOR") Then VNdb.Tables.Add("VENDOR")
                End If
            End Try
        End While

        Dim i As Integer
        ' With no matching row the flags keep their defaults and the name label stays blank; with
        ' several rows the last one wins. Setting the checkboxes triggers CalcTaxes.
        For i = 0 To VNdb.Tables("VENDOR").Rows.Count - 1
            ChkChgPst.Checked = VNdb.Tables("VENDOR").Rows(i).Item("CHGPST")
            ChkChgGst.Checked = VNdb.Tables("VENDOR").Rows(i).Item("CHGGST")
            LblVendor.Text = VNdb.Tables("VENDOR").Rows(i).Item("NAME").ToString.Trim
        Next

        VNdb.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the A/P code combo with "code;description" items, sorted by code.
    ''' </summary>
    Private Sub LoadApCode()
        C1CApCode.AddItemTitles("CODE;PAYABLES TYPE")
        Dim AcNdb As New DataSet
        Dim APtdb As VistaDBDataAdapter

        Dim bTrying As Boolean = True

        While bTrying = True
            Try
                APtdb = New VistaDBDataAdapter
                APtdb.SelectCommand = New VistaDBCommand("SELECT * FROM APTYPE ORDER BY APCODE", TConn)
                APtdb.Fill(AcNdb, "APTYPE")
                bTrying = False
                APtdb.Dispose()
            Catch myException As Exception
                If MsgBox(myException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/P Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bTrying = False
                    ' Same cancel fallback as the vendor lookup: an empty table leaves the combo
                    ' with titles only.
                    If Not AcNdb.Tables.Contains("APTYPE") Then AcNdb.Tables.Add("APTYPE")
                End If
            End Try
        End While

        Dim i As Integer

        For i = 0 To AcNdb.Tables("APTYPE").Rows.Count - 1
            C1CApCode.AddItem(AcNdb.Tables("APTYPE").Rows(i).Item("APCODE").ToString.Trim & ";" _
                            & AcNdb.Tables("APTYPE").Rows(i).Item("DESCRIPT").ToString)
        Next

        AcNdb.Dispose()
    End Sub

    Private Sub PayablePO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the field references before an explicit collection.
        cVendor = Nothing
        cInvoiceNum = Nothing
        GC.Collect()
    End Sub

    Private Sub PayablePO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves focus like Tab; suppressing the key keeps it from also reaching the focused
        ' control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PayablePO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(C1NAmount, "Enter Amount before taxes.")
        ToolTip.SetToolTip(TxtDescript, "Enter Payables Invoice Detail Description")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code. Press F5 or Double Click to Browse Vendor Code Table")
        ToolTip.SetToolTip(C1NLevy, "Enter Environment Handling Fee / Levy")
        ToolTip.SetToolTip(C1NDisCount, "Enter Discount given on this invoice")
        ToolTip.SetToolTip(C1NSubTot, "Sub-Total - System calculates Amount plus taxes")
        ToolTip.SetToolTip(C1NFreight, "Enter Freight Charges not subject to taxes.")
        ToolTip.SetToolTip(C1NOtherAmt, "Enter Other Amount not subject to taxes.")
        ToolTip.SetToolTip(C1NTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NPst, "Calculated " & iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " & GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkCalcTax, "Check to calculate taxes manually")
        ToolTip.SetToolTip(C1DInvDate, "Enter Payables Invoice Date")
        ToolTip.SetToolTip(C1DDueDate, "Enter Payables Invoice Due Date")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Payables Invoice Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        ' LoadApCode must run first so that LoadPayableRec can select the PARTS default from a
        ' filled list.
        LoadApCode()
        LoadPayableRec()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Handles BtnCancel.Click

        DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Inserts one PAYABLE row from the form's current values, then closes the dialog with OK.
    ''' Totals are not recomputed here; they hold whatever the last CalcTaxes produced.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                   Handles BtnSave.Click

        Dim dbTable As IVistaDBTable

        dbTable = OpenOneFile("PAYABLE")
        ' The new PAYID is obtained before the insert starts.
        Dim nId As Long = ReturnNextInt64Id("PAYABLE", "PAYID")

        dbTable.Insert()
        dbTable.PutInt64("PayId", nId)
        dbTable.PutInt64("PONum", nPoNum)
        ' New invoices start as DUE, with the full total outstanding.
        dbTable.PutString("Status", "DUE")
        dbTable.PutBoolean("DetailRec", False)
        dbTable.PutString("InvoiceNum", TxtInvoiceNum.Text.ToString.Trim)
        dbTable.PutString("Vendor", TxtVendor.Text.ToString.Trim)
        dbTable.PutString("Descript", TxtDescript.Text.ToString.Trim)
        dbTable.PutDouble("Amount", C1NAmount.Value)
        dbTable.PutDouble("Levy", C1NLevy.Value)
        dbTable.PutDouble("Discount", C1NDisCount.Value)
        dbTable.PutDouble("SubTot", C1NSubTot.Value)
        dbTable.PutDouble("Freight", C1NFreight.Value)
        dbTable.PutDouble("Total", C1NTotal.Value)
        dbTable.PutDouble("Gst", C1NGST.Value)
        dbTable.PutDouble("Pst", C1NPst.Value)
        dbTable.PutDouble("OtherAmt", C1NOtherAmt.Value)
        dbTable.PutDouble("Outstand", C1NTotal.Value)
        dbTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        dbTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        dbTable.PutBoolean("CalcTax", ChkCalcTax.Checked)
        dbTable.PutString("ApCode", C1CApCode.Text.ToString.Trim)
        If Not C1DInvDate.ValueIsDbNull Then
            dbTable.PutDateTime("InvDate", C1DInvDate.Value)
        Else
            ' A blank invoice date is saved as today; a blank due date is stored as null.
            dbTable.PutDateTime("InvDate", Now.Date)
        End If
        If Not C1DDueDate.ValueIsDbNull Then
            dbTable.PutDateTime("DueDate", C1DDueDate.Value)
        Else
            dbTable.PutNull("DueDate")
        End If
        dbTable.PutString("UserId", iUserId.ToString.Trim)
        ' ChgDate keeps the time of day, unlike the date fields above.
        dbTable.PutDateTime("ChgDate", Now)
        dbTable.Post()

        ' After Post, the inserted row is the current row, so its lock is released before the
        ' table is closed.
        dbTable.Unlock(dbTable.CurrentRow.RowId)
        dbTable.Close()
        dbTable.Dispose()

        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub C1NAmount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NAmount.Click
        ' Selecting all lets a typed amount replace the old one rather than append to it.
        C1NAmount.SelectAll()
    End Sub

    ''' <summary>
    ''' Every amount field recalculates on Validating, so leaving a field updates the taxes and
    ''' totals before the next action.
    ''' </summary>
    Private Sub C1NAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles C1NAmount.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NFreight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles C1NFreight.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NOtherAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles C1NOtherAmt.Validating
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Edits to PST, GST, SubTot or Total also recalculate; the subtotal and total are always
    ''' overwritten, and so are the taxes unless manual tax is checked.
    ''' </summary>
    Private Sub C1NPst_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles C1NPst.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NSubTot_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles C1NSubTot.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NTotal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles C1NTotal.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NGST_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles C1NGST.Validating
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Also fires when LoadPayableRec or LoadVendorInfo set the flag in code, not only on user
    ''' clicks.
    ''' </summary>
    Private Sub ChkChgGst_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                           Handles ChkChgGst.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgPst_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                           Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub C1NLevy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles C1NLevy.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NDisCount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                           Handles C1NDisCount.Validating
        CalcTaxes()
    End Sub
End Class
