' Shows one invoice's customer, vehicle, totals and tax details read-only, so that a debit or
' credit adjustment can be entered against it. On load, the form picks its title from cWhich, sets
' the labour spelling and tooltips, then calls LoadInvRec. LoadInvRec positions the shared invoice
' table on nInvNum and copies that row into labels. It takes cell, contact and fax from the
' CUSTOMER table, or the contact from CASHCUST when the invoice has no customer id. The adjustment
' inputs are zeroed and the transaction date starts at the posting date. Enter acts like Tab,
' Cancel returns No, and closing clears the form-level fields.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic


Partial Public Class DCInvDet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs nInvNum set beforehand. Every invoice field below is read from whichever row the Find
    ''' call leaves current in SysVar.TInvoiceTable, and cCust and dInvDate are overwritten here as
    ''' a side effect.
    ''' </summary>
    Private Sub LoadInvRec()

        'This procedure should load the results in the combo list to the form
        'before loading anything it should reset some values
        ' First clear known labels

        LblContact.ResetText()
        LblPhone.ResetText()
        LblCellNo.ResetText()

        ' Clear Date fields to avoid confusion
        LblWarrantyDate.ResetText()
        LblFleet.Visible = False
        LblDueDate.Visible = False

        ' If Statutory Taxes are required
        ' If other taxes are required
        ' To always fetch latest labels check the labels using GetTaxText from SysFunc
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            ' dInvDate still holds the value it had before this invoice is read (today's date when
            ' called from Load), so this caption is looked up for that date; it is looked up again
            ' further down once the invoice date is known.
            LblGstText.Text = SysFunc.GetTaxText("GST", dInvDate.Date).ToString.Trim & ":"
        End If

        ' Only this first pass sets LblPstText; the later block refreshes just the PST number
        ' caption.
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            LblPstNoText.Text = SysVar.iPstText.ToString.Trim & " No.:"
            LblPstText.Text = SysVar.iPstText.ToString.Trim & ":"
        End If
        If SysVar.iOtherTax1Text.ToString.Trim.Length > 0 Then
            LblOtherTax1Text.Text = SysVar.iOtherTax1Text.ToString.Trim & ":"
        End If

        If SysVar.iOtherTax2Text.ToString.Trim.Length > 0 Then
            LblOtherTax2Text.Text = SysVar.iOtherTax2Text.ToString.Trim & ":"
        End If

        If SysVar.iOtherTax3Text.ToString.Trim.Length > 0 Then
            LblOtherTax3Text.Text = SysVar.iOtherTax3Text.ToString.Trim & ":"
        End If

        If SysVar.iOtherTax4Text.ToString.Trim.Length > 0 Then
            LblOtherTax4Text.Text = SysVar.iOtherTax4Text.ToString.Trim & ":"
        End If

        ' The index must be active before Find, because the key "INVOICE:" & nInvNum is matched
        ' against the INVOICE_INVOICE index.
        SysVar.TInvoiceTable.ActiveIndex = "INVOICE_INVOICE"
        SysVar.TInvoiceTable.Find("INVOICE:" & nInvNum, "INVOICE_INVOICE", False, False)

        ' Note in the Invoice table, the phone is indexed so the search here will be correct

        cCust = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim.ToUpper
        ' A non-blank customer id selects the customer-table path. cCust is trimmed and
        ' uppercased, then passed through FillInSpace with width 20 before being used as the query
        ' parameter, and it stays in the form field cCust in that form.
        If cCust.ToString.Trim.Length > 0 Then
            cCust = SysFunc.FillInSpace(cCust.ToString, 20)     '7/31/2008 - Changed to 20.
            ' Always prepare 20.
            Dim lMaster As Boolean = True
            Dim dCustData As New DataSet

            ' Get the records from the Customer table and populate the labels
            ' Do the Load in a LOOP so that we don't have to do a tabindex change
            ' That take a lot time to load the recordsource again and again. 
            ' We'll avoid the call, we're going to figure out the error and out that way

            Dim cSql As String
            ' The id is bound through the @CustId parameter rather than concatenated into the SQL
            ' text.
            cSql = "SELECT CUST_ID, CELLNO, CONTACT, FAX FROM CUSTOMER WHERE CUST_ID = @CustId"
            ' The loop ends after Fill returns or when the user cancels. Each failure shows a
            ' message box and runs the query again on Retry.
            While lMaster = True
                Try
                    Using dCmd As New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)
                        dCmd.Parameters.AddWithValue("@CustId", cCust.ToString)
                        Using dAdapt As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = dCmd}
                            dAdapt.Fill(dCustData, "CUSTOMER")
                            lMaster = False
                        End Using
                    End Using
                Catch ExSql As Exception
                    ' Cancel leaves the loop with an empty CUSTOMER table in place if Fill never
                    ' created one. Without it, Tables("CUSTOMER") below would return Nothing and
                    ' reading Rows would throw.
                    If MsgBox(ExSql.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lMaster = False
                        If Not dCustData.Tables.Contains("CUSTOMER") Then dCustData.Tables.Add("CUSTOMER")
                    End If
                End Try
            End While

            LblCellNo.ResetText()
            LblContact.ResetText()
            LblFax.ResetText()

            ' Now load the label With the values
            Dim lCnt As Integer = 0
            ' Zero rows leave the three labels blank from the resets above. With several matching
            ' rows, each pass overwrites the labels, so the last row's values are shown.
            For lCnt = 0 To dCustData.Tables("CUSTOMER").Rows.Count - 1
                LblCellNo.Text = SysFunc.ReturnPhoneFormat(dCustData.Tables("CUSTOMER").Rows(lCnt).Item("CELLNO").ToString).ToString
                LblContact.Text = dCustData.Tables("CUSTOMER").Rows(lCnt).Item("CONTACT").ToString.Trim
                LblFax.Text = SysFunc.ReturnPhoneFormat(dCustData.Tables("CUSTOMER").Rows(lCnt).Item("FAX").ToString).ToString
            Next lCnt
            ' Dispose the dataset
            dCustData.Dispose()
        Else

            ' If no cust_id then go to the cashcust table and load the contact

            Dim cPhone As String
            ' Without a customer id, the contact is looked up in CASHCUST by the invoice phone. A
            ' non-blank phone shorter than 14 characters is first passed through FillInSpace with
            ' width 14, so the lookup uses the same width as the stored key.
            cPhone = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Phone").ToString
            If cPhone.ToString.Trim.Length > 0 Then
                If cPhone.ToString.Trim.Length < 14 Then
                    cPhone = SysFunc.FillInSpace(cPhone.ToString, 14)
                End If
                LblContact.Text = DBFOpen.ReturnNameOrDecription("CASHCUST", "PHONE", cPhone.ToString, "CONTACT", "").ToString.Trim
            End If
        End If

        ' This shows the unpadded, trimmed id as stored on the invoice, not the padded cCust used
        ' for the query.
        LblCust_Id.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim
        LblCompany.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Company").ToString.Trim

        LblAddr1.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Addr1").ToString.Trim

        LblAddr2.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Addr2").ToString.Trim

        LblCity.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "City").ToString.Trim

        LblProvince.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Province").ToString.Trim

        LblPostalCode.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PostalCode").ToString.Trim

        LblPhone.Text = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TInvoiceTable, "Phone").ToString)

        If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "FLEETCUST") Then
            LblFleet.Visible = True
            LblFleet.Text = "FLEET CUSTOMER"
        Else
            Me.LblFleet.Visible = False
        End If
        ' Option Strict Off lets the numeric results of GetInt32Data and GetDoubleData be assigned
        ' straight to Text through implicit conversion; the same applies to the other numeric
        ' labels below.
        LblYear.Text = DBFOpen.GetInt32Data(SysVar.TInvoiceTable, "Year")

        LblOrderNum.Text = DBFOpen.GetInt32Data(SysVar.TInvoiceTable, "OrderNum")

        LblDecal.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Decal").ToString.Trim
        ' Clear the confirmation label as it creates problems if records are not found in the DECINV table
        LblConf.ResetText()
        ' LblConf is reset just above, so a blank decal or a decal with no DECINV row leaves it
        ' empty instead of showing the previous invoice's confirmation. A non-blank decal is
        ' passed through FillInSpace with width 15 before the lookup.
        Dim cDecal As String
        ' Check to see if the Decal is blank, if it is not, then populate the confirmation label from the DecInv table
        cDecal = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Decal").ToString.Trim
        If cDecal.ToString.Trim.Length > 0 Then
            cDecal = SysFunc.FillInSpace(cDecal.ToString, 15)
            LblConf.Text = DBFOpen.ReturnNameOrDecription("DECINV", "DECAL", cDecal.ToString, "CONFIRMATION", "").ToString.Trim
        End If

        LblModel.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "MODEL").ToString.Trim

        LblSixId.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "SIXID").ToString.Trim

        LblMake.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Make").ToString.Trim

        LblUnitNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "UnitNo").ToString.Trim

        LblVeh_Id.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Veh_Id").ToString.Trim

        LblMileage.Text = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Mileage")

        LblMileageDue.Text = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "MileageDue")

        LblKmMpDue.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "KmMpDue").ToString.Trim

        LblKmMp.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "KmMp").ToString.Trim

        LblPoNum.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PoNum").ToString.Trim

        LblRegNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "RegNo").ToString.Trim

        LblEngineSerial.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "EngineSerial").ToString.Trim

        LblBodyStyle.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "BodyStyle").ToString.Trim


        LblPlateNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PlateNo").ToString.Trim

        LblPstNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PstNo").ToString.Trim

        ' Null dates clear their label instead of formatting a null. Otherwise the value is shown
        ' as abbreviated month, two-digit day and four-digit year.
        If SysVar.TInvoiceTable.Get("MVDate").IsNull Then
            LblMVDate.ResetText()
        Else
            LblMVDate.Text = Format(SysVar.TInvoiceTable.Get("MvDate").Value, "MMM dd, yyyy")
        End If

        If SysVar.TInvoiceTable.Get("ServiceDue").IsNull Then
            LblServiceDue.ResetText()
        Else
            LblServiceDue.Text = Format(SysVar.TInvoiceTable.Get("ServiceDue").Value, "MMM dd, yyyy")
        End If

        If SysVar.TInvoiceTable.Get("WarrantyDate").IsNull Then
            LblWarrantyDate.ResetText()
        Else
            LblWarrantyDate.Text = Format(SysVar.TInvoiceTable.Get("WarrantyDate").Value, "MMM dd, yyyy")
        End If

        LblHours.Text = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Hours")

        LblHoursDue.Text = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "HoursDue")

        LblInvoice.Text = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice")

        ' Money uses a custom pattern, so 1234.5 shows as "$1,234.50" and 0 shows as "$0.00".
        LblParts.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Parts"), "$###,###,##0.00")

        LblLabour.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Labour"), "$###,###,##0.00")

        LblSupplies.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Supplies"), "$###,###,##0.00")

        LblLevy.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Levy"), "$###,###,##0.00")

        LblServiceCall.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "ServiceCall"), "$###,###,##0.00")

        LblDisCount.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "DisCount"), "$###,###,##0.00")

        LblSubTot.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "SubTot"), "$###,###,##0.00")

        ' The tax fields use a shorter pattern. Group separators repeat for however many digits
        ' the value has, so 1234567.8 still shows as "$1,234,567.80", the same as the longer
        ' pattern gives.
        LblGst.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Gst"), "$#,###,##0.00")

        LblPst.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Pst"), "$#,###,##0.00")

        LblOtherTax1.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax1"), "$#,###,##0.00")

        LblOtherTax2.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax2"), "$#,###,##0.00")


        LblOtherTax3.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax3"), "$#,###,##0.00")

        LblOtherTax4.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax4"), "$#,###,##0.00")

        LblInterest.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Interest"), "$#,###,##0.00")

        LblTotal.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total"), "$###,###,##0.00")

        LblDebit.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Debit"), "$###,###,##0.00")

        LblCredit.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Credit"), "$###,###,##0.00")

        LblAmt_Paid.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Amt_Paid"), "$###,###,##0.00")

        LblOutStand.Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Outstand"), "$###,###,##0.00")

        ' This is the only place dInvDate takes the invoice's own date. When InvDate is null, the
        ' label shows just the prefix and dInvDate keeps its earlier value.
        If SysVar.TInvoiceTable.Get("InvDate").IsNull Then
            LblInvDate.Text = "Invoice Date: "
        Else
            LblInvDate.Text = "Invoice Date: " & Format(SysVar.TInvoiceTable.Get("InvDate").Value, "MMM dd, yyyy")
            dInvDate = SysVar.TInvoiceTable.Get("InvDate").Value
        End If

        ' The due-date label is shown only when the invoice has a due date; it was hidden at the
        ' start of the procedure.
        If SysVar.TInvoiceTable.Get("DueDate").IsNull Then
            LblDueDate.Visible = False
        Else
            LblDueDate.Visible = True
            LblDueDate.Text = "Due Date: " & Format(SysVar.TInvoiceTable.Get("DueDate").Value, "MMM dd, yyyy")
        End If
        ' If Statutory Taxes are required
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            ' Looked up again now that dInvDate may hold the invoice date, so the GST caption is
            ' the one GetTaxText returns for the invoice date rather than for the starting date.
            LblGstText.Text = SysFunc.GetTaxText("GST", dInvDate.Date).ToString.Trim & ":"
        End If

        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            LblPstNoText.Text = SysVar.iPstText.ToString.Trim & " No.:"
        End If

        ' If other taxes are required
        If SysVar.iOtherTax1Text.ToString.Trim.Length > 0 Then
            LblOtherTax1Text.Text = SysVar.iOtherTax1Text.ToString.Trim & ":"
        End If

        If SysVar.iOtherTax2Text.ToString.Trim.Length > 0 Then
            LblOtherTax2Text.Text = SysVar.iOtherTax2Text.ToString.Trim & ":"
        End If
        If SysVar.iOtherTax3Text.ToString.Trim.Length > 0 Then
            LblOtherTax3Text.Text = SysVar.iOtherTax3Text.ToString.Trim & ":"
        End If

        If SysVar.iOtherTax4Text.ToString.Trim.Length > 0 Then
            LblOtherTax4Text.Text = SysVar.iOtherTax4Text.ToString.Trim & ":"
        End If

        'Set all invoice adjustment fields to zero
        C1NPartsAdj.Value = 0
        ' Zeroing here makes every load start with no adjustment, including the third and fourth
        ' other-tax inputs, which Load does not zero again itself.
        C1NLabourAdj.Value = 0
        C1NServiceCallAdj.Value = 0
        C1NSuppliesAdj.Value = 0
        C1NGstAdj.Value = 0
        C1NOTax1Adj.Value = 0
        C1NOTax2Adj.Value = 0
        C1NOTax3Adj.Value = 0
        C1NOTax4Adj.Value = 0
        C1NPstAdj.Value = 0
        C1NTotAdj.Value = 0
        'Initialise transaction date to post date
        C1DTransDate.Value = SysVar.dPostDate.Date
        ' Notes are cleared with the amounts, so nothing typed for an earlier invoice carries
        ' over.
        TxtNotes.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the form-level state that Load and LoadInvRec fill, so nothing from this invoice
    ''' remains in those fields. GC.Collect then forces a full garbage collection.
    ''' </summary>
    Private Sub DCInvDet_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nInvNum = Nothing
        cWhich = Nothing
        cCust = Nothing
        cLabSpell = Nothing
        dInvDate = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab keystroke so that focus moves to the next control. Suppressing the
    ''' key stops Enter from also reaching the focused control. The form receives keys typed in
    ''' child controls only when its KeyPreview property is on.
    ''' </summary>
    Private Sub DCInvDet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub DCInvDet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Option Compare Text makes this comparison case-insensitive. Any other value, including
        ' Nothing, produces the debit title.
        If cWhich = "CREDIT" Then
            Text = "Credit Note"
        Else
            Text = "Debit Note"
        End If

        cLabSpell = "Labour"
        ' cLabSpell is used in the labour tooltips below; the caption labels are changed only for
        ' the US spelling and otherwise keep their designer text.
        If SysFunc.RetIsItUS() Then
            cLabSpell = "Labor"
            lblLabourCap.Text = "Labor:"
            lblLabourAdjCap.Text = "Labor Adjustment:"
        End If

        'If the credit amounts include taxes query
        SysVar.iDispArList = True
        ' cCust is emptied and dInvDate is set to today before LoadInvRec runs. LoadInvRec reads
        ' dInvDate for its first GST caption and replaces it only when the invoice has a date.
        cCust = ""

        'INITIALISE POSTDATE TO TODAY'S DATE
        dInvDate = Now.Date

        ' A later call gives this control a different tooltip, and the later text is the one that
        ' is kept.
        ToolTip.SetToolTip(C1NTotAdj, "Enter Total Adjustment (Parts + " & cLabSpell.ToString & " + Taxes)")
        ToolTip.SetToolTip(C1NPartsAdj, "Enter Parts Amount to be Adjusted")
        ToolTip.SetToolTip(C1NServiceCallAdj, "Enter Service Call Amount to be Adjusted")
        ToolTip.SetToolTip(C1NLabourAdj, "Enter " & cLabSpell.ToString & " Amount to be Adjusted")
        ToolTip.SetToolTip(C1NSuppliesAdj, "Enter Supplies Amount to be Adjusted")
        ' The tooltips and adjustment captions take tax names for today's date, while the
        ' invoice's tax labels use the invoice date.
        ToolTip.SetToolTip(C1NGstAdj, "Enter " & SysFunc.GetTaxText("GST", Date.Now.Date).ToString.Trim & " amount to be adjusted")
        ToolTip.SetToolTip(C1NPstAdj, "Enter " & SysFunc.GetTaxText("PST", Date.Now.Date).ToString.Trim & " amount to be adjusted")
        ToolTip.SetToolTip(C1NOTax1Adj, "Enter " & SysFunc.GetTaxText("OTHERTAX1", Date.Now.Date).ToString.Trim & " amount to be adjusted")
        ToolTip.SetToolTip(C1DTransDate, "Enter Date of the Transaction")
        ToolTip.SetToolTip(C1NOTax2Adj, "Enter " & SysFunc.GetTaxText("OTHERTAX2", Date.Now.Date).ToString.Trim & " amount to be adjusted")

        'Release 6.0.9
        ToolTip.SetToolTip(C1NTotAdj, "Total Adjustment")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes")

        ToolTip.SetToolTip(BtnSave, "Save Invoice Adjustment Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Cancel Adjustment")

        ' Must run after the tooltips and before the captions below. It fills every invoice label
        ' and leaves the invoice table positioned on nInvNum.
        LoadInvRec()

        C1NPartsAdj.Value = 0
        C1NLabourAdj.Value = 0
        C1NServiceCallAdj.Value = 0
        C1NSuppliesAdj.Value = 0
        C1NGstAdj.Value = 0
        C1NOTax1Adj.Value = 0
        C1NOTax2Adj.Value = 0
        C1NPstAdj.Value = 0
        C1NTotAdj.Value = 0
        ' The adjustment captions are built from GetTaxText for all four other taxes, even though
        ' only the first two have tooltips.
        LblGSTADJ.Text = SysFunc.GetTaxText("GST", Date.Now.Date).ToString.Trim & " Adjustment:"
        LblPstAdj.Text = SysFunc.GetTaxText("PST", Date.Now.Date).ToString.Trim & " Adjustment:"
        LblOTax1Adj.Text = SysFunc.GetTaxText("OTHERTAX1", Date.Now.Date).ToString.Trim & " Adjustment:"
        LblOTax2Adj.Text = SysFunc.GetTaxText("OTHERTAX2", Date.Now.Date).ToString.Trim & " Adjustment:"
        LblOTax3Adj.Text = SysFunc.GetTaxText("OTHERTAX3", Date.Now.Date).ToString.Trim & " Adjustment:"
        LblOTax4Adj.Text = SysFunc.GetTaxText("OTHERTAX4", Date.Now.Date).ToString.Trim & " Adjustment:"

        C1DTransDate.Value = SysVar.dPostDate.Date

        ' Returns the cursor to the default arrow once loading is done.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a form shown modally closes it, which runs FormClosing and clears
    ''' the form's fields; No tells the caller that nothing was saved.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

End Class
