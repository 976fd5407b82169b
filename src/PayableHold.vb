' Shows the unposted parts-receipt adjustment lines for one vendor invoice as read-only totals
' and, once confirmed, turns them into a payable. The constructor stores the vendor and invoice,
' and Load calls LoadPayableInvoice, which sums the matching INADJ rows into the form's controls.
' BtnPost_Click writes one PAYABLE header from those control values. PostPayableDetail then copies
' each matching INADJ row into PAYABLEDET under that header's id and flags the rows as posted. The
' dialog result is OK after posting and No on exit. Option Compare Text makes the string
' comparisons in this class case-insensitive, including the row-matching tests in
' PostPayableDetail.
Option Compare Text
Option Explicit On

Public Class PayableHold
    ''' <summary>
    ''' Vendor code and payable invoice number, trimmed once in the constructor. They are the key
    ''' that both LoadPayableInvoice and PostPayableDetail use to select INADJ rows.
    ''' </summary>
    Private cVendor As String
    Private cPayableInvoice As String

    ''' <summary>
    ''' InitializeComponent runs first so the controls exist before Load fills them. Calling
    ''' ToString on a Nothing argument throws here, so both arguments must be set.
    ''' </summary>
    Public Sub New(ByVal cVend As String, ByVal cPayableInv As String)
        InitializeComponent()
        cVendor = cVend.ToString.Trim
        cPayableInvoice = cPayableInv.ToString.Trim
    End Sub

    ''' <summary>
    ''' Builds the on-screen totals by adding up every unposted INADJ row for this vendor and
    ''' invoice. It then disables the amount, tax and code controls, so those values can only come
    ''' from the stored lines.
    ''' </summary>
    Private Sub LoadPayableInvoice()
        Dim cKey As String
        Dim cVend As String
        Dim cInvoice As String
        cInvoice = cPayableInvoice.ToString.Trim

        ' Both values are space-padded to 20 characters. The padded vendor is used for the name
        ' lookup and the padded invoice goes into the SQL filter; the display trims it again.
        cVend = SysFunc.FillInSpace(cVendor.ToString, 20)
        cInvoice = SysFunc.FillInSpace(cInvoice.ToString, 20)

        Dim nInAmt As Double, nAppAmt As Double, nGst As Double, nPst As Double
        Dim nSubTot As Double, nFreight As Double, nOtherAmt As Double, nLineAmt As Double
        Dim nLevy As Double, nDiscount As Double, nBrt As Double

        nInAmt = 0.0
        nAppAmt = 0.0
        nGst = 0.0
        nPst = 0.0
        nSubTot = 0.0
        nFreight = 0.0
        nOtherAmt = 0.0
        nLineAmt = 0.0
        nLevy = 0.0
        nDiscount = 0.0

        ' The tax captions change only when a tax text is configured; otherwise the designer's
        ' captions stay.
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString
            LblPst.Text = SysVar.iPstText.ToString.Trim & ":"
        End If

        If SysVar.iGstText.ToString.Trim.Length > 0 Then

            ' iGstText only decides whether to relabel. The caption itself comes from GetTaxText
            ' for today's date.
            ChkChgGst.Text = "Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim
            LblGst.Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & ":"
        End If

        TxtDescript.Text = "Parts Purchase"
        TxtInvoiceNum.Text = cInvoice.ToString.Trim
        TxtVendor.Text = cVendor.ToString.Trim
        LblVendor.Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVend.ToString, "NAME", "").ToString.Trim

        C1DInvDate.Value = Now.Date()
        C1DDueDate.Value = DateAdd(DateInterval.Day, 30, Now.Date)

        ' The checkboxes start cleared, so they show checked only if some row below sets them.
        ChkCalcTax.Checked = False
        ChkChgGst.Checked = False
        ChkChgPst.Checked = False

        TxtApCode.Text = ""
        Dim tdt As New DataSet
        Dim sSQLString As String
        ' Only rows with PAYABLEPOSTED = False are read, so lines already moved into a payable are
        ' not counted again.
        sSQLString = "SELECT VENDOR, PAYABLEINVOICE, PAYABLEPOSTED, TOTAL, AMOUNT, GST, PST, " &
                     "SUBTOT, FREIGHT, OTHERAMT, LEVY, DISCOUNT, " &
                     "CHGGST, CHGPST, APCODE FROM INADJ WHERE VENDOR = " & SysFunc.PrepareStr(cVendor.ToString)
        sSQLString = sSQLString & " AND PAYABLEINVOICE = " & SysFunc.PrepareStr(cInvoice.ToString)
        sSQLString = sSQLString & " AND PAYABLEPOSTED = False"
        Try
            Dim tList As New VistaDB.Provider.VistaDBDataAdapter
            tList.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQLString.ToString, SysVar.TConn)
            tList.Fill(tdt, "INADJ")
            tList.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Payable Invoice Database Connection - SQL Error")
            ' On a query failure an empty INADJ table is added, so the loop below runs zero times
            ' and every total shows 0.00.
            If Not tdt.Tables.Contains("INADJ") Then tdt.Tables.Add("INADJ")
        End Try
        Dim I As Integer

        For I = 0 To tdt.Tables("INADJ").Rows.Count - 1
            nLineAmt += tdt.Tables("INADJ").Rows(I).Item("TOTAL")
            nInAmt += tdt.Tables("INADJ").Rows(I).Item("AMOUNT")
            nGst += tdt.Tables("INADJ").Rows(I).Item("GST")
            nPst += tdt.Tables("INADJ").Rows(I).Item("PST")
            nSubTot += tdt.Tables("INADJ").Rows(I).Item("SUBTOT")
            nFreight += tdt.Tables("INADJ").Rows(I).Item("FREIGHT")
            nOtherAmt += tdt.Tables("INADJ").Rows(I).Item("OTHERAMT")

            nLevy += tdt.Tables("INADJ").Rows(I).Item("LEVY")
            nDiscount += tdt.Tables("INADJ").Rows(I).Item("DISCOUNT")

            ' A single row with the flag set is enough to check the box; later rows never clear
            ' it.
            If tdt.Tables("INADJ").Rows(I).Item("CHGGST") = True Then
                ChkChgGst.Checked = True
            End If

            If tdt.Tables("INADJ").Rows(I).Item("CHGPST") = True Then
                ChkChgPst.Checked = True
            End If

            ' The AP code comes from the first row that has a non-blank code. Codes on later rows
            ' are ignored.
            If TxtApCode.Text.ToString.Trim.Length = 0 Then
                TxtApCode.Text = tdt.Tables("INADJ").Rows(I).Item("APCODE").ToString.Trim
            End If
            ' Rounding happens inside the loop, so each running total is held to cents after every
            ' row rather than only at the end.
            nLineAmt = Math.Round(nLineAmt, 2)
            nInAmt = Math.Round(nInAmt, 2)
            nGst = Math.Round(nGst, 2)
            nPst = Math.Round(nPst, 2)
            nSubTot = Math.Round(nSubTot, 2)
            nFreight = Math.Round(nFreight, 2)
            nOtherAmt = Math.Round(nOtherAmt, 2)
            nLevy = Math.Round(nLevy, 2)
            nDiscount = Math.Round(nDiscount, 2)
        Next

        tdt.Dispose()

        ' The taxable base is amount plus levy minus discount. For example, amount 100.00, levy
        ' 5.00 and discount 10.00 give $95.00.
        nBrt = nInAmt + nLevy
        nBrt = nBrt - nDiscount
        LblTaxable.Text = Format(nBrt, "$##,###,##0.00")
        C1NAmount.Value = nInAmt
        C1NGST.Value = nGst
        C1NPst.Value = nPst
        C1NSubTot.Value = nSubTot
        C1NFreight.Value = nFreight
        C1NOtherAmt.Value = nOtherAmt
        C1NTotal.Value = nLineAmt
        C1NLevy.Value = nLevy
        C1NDisCount.Value = nDiscount

        ' After loading, the user can still edit the description and the two dates; everything
        ' else posts exactly as summed.
        TxtVendor.Enabled = False
        TxtInvoiceNum.Enabled = False
        TxtApCode.Enabled = False
        ChkCalcTax.Enabled = False
        ChkChgGst.Enabled = False
        ChkChgPst.Enabled = False

        C1NAmount.Enabled = False
        C1NFreight.Enabled = False
        C1NGST.Enabled = False
        C1NOtherAmt.Enabled = False
        C1NPst.Enabled = False
        C1NSubTot.Enabled = False
        C1NLevy.Enabled = False
        C1NDisCount.Enabled = False

        C1NTotal.Enabled = False
        C1DInvDate.Focus()
    End Sub

    ''' <summary>
    ''' Clears the key fields and forces a collection when the form closes.
    ''' </summary>
    Private Sub PayableHold_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        cVendor = Nothing
        cPayableInvoice = Nothing
        GC.Collect()
    End Sub

    Private Sub PayableHold_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus like Tab. The key press is suppressed so it is not handled a second
        ' time.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PayableHold_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(C1NAmount, "Enter Amount before taxes.")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Payables Screen")
        ToolTip.SetToolTip(TxtDescript, "Enter Payables Invoice Detail Description")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code. Press F5 or Double Click to Browse Vendor Code Table")

        ToolTip.SetToolTip(C1NSubTot, "Sub-Total - System calculates Amount plus taxes")
        ToolTip.SetToolTip(C1NFreight, "Enter Freight Charges not subject to taxes.")
        ToolTip.SetToolTip(C1NOtherAmt, "Enter Other Amount not subject to taxes.")

        ToolTip.SetToolTip(C1NDisCount, "Enter Discount given on this invoice.")

        ToolTip.SetToolTip(C1NTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NPst, "Calculated " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & SysVar.iGstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " & SysVar.iGstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkCalcTax, "Check to calculate taxes manually")

        ToolTip.SetToolTip(C1DInvDate, "Enter Payables Invoice Date")
        ToolTip.SetToolTip(C1DDueDate, "Enter Payables Invoice Due Date")
        ToolTip.SetToolTip(BtnPost, "Post Payable Invoice")

        ' The totals load after the tooltips are set, and the cursor is reset once loading ends.
        LoadPayableInvoice()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the modal form and tells the caller nothing was posted.
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub BtnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPost.Click
        Dim response = MsgBox("Post Payable Invoice?", MsgBoxStyle.YesNo, "Post Payable Invoice")
        If response = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim tTab As VistaDB.DDA.IVistaDBTable
        tTab = DBFOpen.OpenOneFile("PAYABLE")

        Dim nId As Int64
        ' The id is reserved before the insert. The same value is passed to PostPayableDetail, so
        ' detail rows link to this header through PayableId.
        nId = SysFunc.ReturnNextInt64Id("PAYABLE", "PAYID")

        tTab.Insert()

        tTab.PutInt64("PayId", nId)
        tTab.PutInt64("PONum", 0)
        ' A new payable starts fully unpaid: status DUE and the outstanding amount equal to the
        ' total.
        tTab.PutString("Status", "DUE")
        tTab.PutString("InvoiceNum", TxtInvoiceNum.Text.ToString.Trim)
        tTab.PutString("Vendor", TxtVendor.Text.ToString.Trim)
        tTab.PutString("Descript", TxtDescript.Text.ToString.Trim)

        tTab.PutDouble("Amount", C1NAmount.Value)
        tTab.PutDouble("SubTot", C1NSubTot.Value)
        tTab.PutDouble("Freight", C1NFreight.Value)
        tTab.PutDouble("Total", C1NTotal.Value)
        tTab.PutDouble("OutStand", C1NTotal.Value)
        tTab.PutDouble("Gst", C1NGST.Value)
        tTab.PutDouble("Pst", C1NPst.Value)
        tTab.PutDouble("Levy", C1NLevy.Value)
        tTab.PutDouble("Discount", C1NDisCount.Value)

        tTab.PutDouble("OtherAmt", C1NOtherAmt.Value)
        tTab.PutDouble("Outstand", C1NTotal.Value)

        tTab.PutBoolean("ChgPst", ChkChgPst.Checked)
        tTab.PutBoolean("ChgGst", ChkChgGst.Checked)
        tTab.PutBoolean("CalcTax", ChkCalcTax.Checked)

        tTab.PutString("ApCode", TxtApCode.Text.ToString)
        tTab.PutBoolean("DetailRec", True)

        ' A blank invoice date falls back to today, while a blank due date is stored as null.
        If C1DInvDate.ValueIsDbNull = False Then
            tTab.PutDateTime("InvDate", C1DInvDate.Value)
        Else
            tTab.PutDateTime("InvDate", Now.Date)
        End If

        If C1DDueDate.ValueIsDbNull = False Then
            tTab.PutDateTime("DueDate", C1DDueDate.Value)
        Else
            tTab.PutNull("DueDate")
        End If

        tTab.PutString("UserId", SysVar.iUserId.ToString.Trim)
        tTab.PutDateTime("ChgDate", Now())
        tTab.Post()
        ' The header row is unlocked by its row id once it has been posted.
        tTab.Unlock(tTab.CurrentRow.RowId)
        tTab.Close()
        tTab.Dispose()

        ' The header is committed before any detail rows are written and before the INADJ lines
        ' are flagged.
        PostPayableDetail(nId)

        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Copies each unposted INADJ line for this vendor and invoice into PAYABLEDET, then marks
    ''' those lines as posted. It works through two passes over the same index key.
    ''' </summary>
    Private Sub PostPayableDetail(ByVal nPayId As Int64)
        Dim cVend As String, cInvoice As String
        Dim cKey As String

        Dim nInAmt As Double, nAppAmt As Double, nQty As Double, nEach As Double

        cInvoice = cPayableInvoice.ToString.Trim

        cVend = SysFunc.FillInSpace(cVendor.ToString, 20)
        cInvoice = SysFunc.FillInSpace(cInvoice.ToString, 20)

        ' Find key for the INADJ_VENPAYABLEINVOICE index. It is built as field:value pairs
        ' separated by semicolons, covering vendor, padded invoice and the unposted flag.
        cKey = "VENDOR:" & SysFunc.PrepareStr(cVendor.ToString) & ";" &
               "PAYABLEINVOICE:" & SysFunc.PrepareStr(cInvoice.ToString) & ";" &
               "PAYABLEPOSTED:False"

        Dim nDetailId As Int64
        Dim tPayableDet As VistaDB.DDA.IVistaDBTable
        Dim tAdj As VistaDB.DDA.IVistaDBTable

        tPayableDet = DBFOpen.OpenOneFile("PAYABLEDET")
        tAdj = DBFOpen.OpenOneFile("INADJ")

        tAdj.ActiveIndex = "INADJ_VENPAYABLEINVOICE"

        If tAdj.Find(cKey.ToString, "INADJ_VENPAYABLEINVOICE", False, False) = True Then
            ' Find only positions on the first match. The walk continues while vendor and invoice
            ' still match after trimming, the line is unposted, and the table has not ended, so it
            ' stops at the first row outside the key.
            Do While DBFOpen.GetStrData(tAdj, "Vendor").ToString.Trim = cVend.ToString.Trim And
                     DBFOpen.GetStrData(tAdj, "PayableInvoice").ToString.Trim = cInvoice.ToString.Trim And
                     DBFOpen.GetBooleanData(tAdj, "PayablePosted") = False And tAdj.EndOfTable = False
                ' Core quantity counts toward the line quantity. For example, Amount 50.00 with
                ' Qty 3 and CoreQty 1 gives nQty 4 and a unit price of 12.50; a zero quantity
                ' gives 0 instead of dividing.
                nQty = DBFOpen.GetInt64Data(tAdj, "Qty") + DBFOpen.GetInt64Data(tAdj, "CoreQty")
                If nQty <> 0 Then
                    nEach = DBFOpen.GetDoubleData(tAdj, "Amount") / nQty
                Else
                    nEach = 0
                End If
                If nEach < 0 Then
                    nEach = nEach * 1
                End If

                ' Each copied line gets its own detail id, while PayableId ties it to the header.
                nDetailId = SysFunc.ReturnNextInt64Id("PAYABLEDET", "PAYABLEDETID")
                tPayableDet.Insert()

                tPayableDet.PutInt64("PayableId", nPayId)
                tPayableDet.PutInt64("PayableDetid", nDetailId)

                tPayableDet.PutInt64("PoNum", DBFOpen.GetInt64Data(tAdj, "PoNum"))
                tPayableDet.PutInt64("AdjId", DBFOpen.GetInt64Data(tAdj, "AdjId"))

                tPayableDet.PutBoolean("CalcTax", DBFOpen.GetBooleanData(tAdj, "CalcTax"))
                tPayableDet.PutString("Descript", DBFOpen.GetStrData(tAdj, "Notes").ToString.Trim)
                ' All detail rows take the AP code shown on the form, not the code stored on their
                ' own INADJ row.
                tPayableDet.PutString("ApCode", TxtApCode.Text.ToString)
                tPayableDet.PutDouble("Qty", nQty)
                tPayableDet.PutDouble("Each", System.Math.Round(nEach, 2))

                tPayableDet.PutDouble("Discount", DBFOpen.GetDoubleData(tAdj, "Discount"))

                tPayableDet.PutDouble("Amount", DBFOpen.GetDoubleData(tAdj, "Amount"))
                tPayableDet.PutDouble("Freight", DBFOpen.GetDoubleData(tAdj, "Freight"))
                tPayableDet.PutDouble("OtherAmt", DBFOpen.GetDoubleData(tAdj, "OtherAmt"))
                tPayableDet.PutDouble("Levy", DBFOpen.GetDoubleData(tAdj, "Levy"))
                tPayableDet.PutDouble("Gst", DBFOpen.GetDoubleData(tAdj, "Gst"))
                tPayableDet.PutDouble("Pst", DBFOpen.GetDoubleData(tAdj, "Pst"))

                tPayableDet.PutDouble("SubTot", DBFOpen.GetDoubleData(tAdj, "SubTot"))

                tPayableDet.PutDouble("Total", DBFOpen.GetDoubleData(tAdj, "Total"))
                tPayableDet.PutBoolean("ChgGst", DBFOpen.GetBooleanData(tAdj, "ChgGst"))
                tPayableDet.PutBoolean("ChgPst", DBFOpen.GetBooleanData(tAdj, "ChgPst"))

                tPayableDet.PutString("UserId", SysVar.iUserId.ToString.Trim)
                tPayableDet.PutDateTime("ChgDate", Now())
                tPayableDet.Post()

                tPayableDet.Unlock(tPayableDet.CurrentRow.RowId)

                ' Moves to the next index entry. No flag is changed during this pass, so the key
                ' range stays the same while it is walked.
                tAdj.Next()
            Loop
        End If

        ' The lines are marked only after all detail rows exist. The key includes
        ' PAYABLEPOSTED:False, so each line drops out of the key once flagged. Because of that the
        ' search restarts from the key every pass instead of moving to the next row, and stops
        ' when Find has nothing left or a line cannot be locked.
        Dim bPayableHold As Boolean = True

        tAdj.ActiveIndex = "INADJ_VENPAYABLEINVOICE"

        If tAdj.Find(cKey.ToString, "INADJ_VENPAYABLEINVOICE", False, False) Then
            Do While bPayableHold = True
                tAdj.ActiveIndex = "INADJ_VENPAYABLEINVOICE"
                If tAdj.Find(cKey.ToString, "INADJ_VENPAYABLEINVOICE", False, False) = False Then
                    Exit Do
                Else
                    If DBFOpen.LockRecord(tAdj, "Part Received Record") = True Then
                        tAdj.PutBoolean("PayablePosted", True)
                        tAdj.Post()
                        tAdj.Unlock(tAdj.CurrentRow.RowId)
                    Else
                        Exit Do
                    End If

                End If
            Loop
        End If

        ' Both tables stay open across the two passes and are released only at the end.
        tPayableDet.Close()
        tPayableDet.Dispose()

        tAdj.Close()
        tAdj.Dispose()

    End Sub
End Class
