' Shows one ESTIMATE record at a time, with its customer, vehicle, officer and money fields, and
' lets the user step through, search, edit, print or invoice estimates. Load opens the table into
' TESTTable, puts the cursor on the last row and calls LoadEstRec. Every edit, search or
' new-estimate handler finds a record by the estimate number shown in LblEstimate, opens a modal
' dialog, and on OK finds that number again and calls LoadEstRec. TESTTable and cIndex are shared
' form state; the table must stay open until FormClosing closes it.
Option Compare Text
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class FrmEst
    ''' <summary>
    ''' Index name that LoadEstRec applies to TESTTable on every load. It starts as ESTIMATE_ESTNUM
    ''' and is replaced by the value the search dialog leaves in SysVar.iRetData.
    ''' </summary>
    Dim cIndex As String
    ''' <summary>
    ''' Table cursor opened in Load and used by every handler as the current estimate. FormClosing
    ''' closes and disposes it.
    ''' </summary>
    Private TESTTable As IVistaDBTable
    ''' <summary>
    ''' Copies the row under TESTTable's cursor into the form's labels and checkboxes. Contact
    ''' details come from the CUSTOMER table when the estimate has a Cust_Id, and from CASHCUST by
    ''' phone number otherwise.
    ''' </summary>
    Private Sub LoadEstRec()
        Dim cCustCode As String
        Dim cPhone As String
        ' Defaults to today. It is replaced by EstDate when that field is set, and then picks
        ' which GST caption GetTaxText returns.
        Dim dDay1 As Date = Now.Date

        Me.LblContact.ResetText()
        Me.LblPhone.ResetText()
        Me.LblCellNo.ResetText()
        Me.LblFax.ResetText()
        Me.LblFleet.Visible = False

        ' Off either end of the table the method returns early. Only contact, phone, cell and fax
        ' were cleared, so every other label keeps the previous estimate's values.
        If TESTTable.EndOfTable = True Or TESTTable.StartOfTable = True Then Return

        ' Reapplied here so that an index name chosen in the search dialog is set on the table as
        ' soon as the found record loads.
        TESTTable.ActiveIndex = cIndex.ToString

        cCustCode = DBFOpen.GetStrData(TESTTable, "Cust_Id").ToString.Trim.ToUpper

        ' Account customer. The uppercased id is passed through FillInSpace to width 20 before it
        ' is used as the query parameter, so a 4-character id like "AB12" is widened to 20.
        If cCustCode.ToString.Trim.Length > 0 Then
            If cCustCode.ToString.Length < 20 Then cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
            Me.LblCellNo.ResetText()
            Me.LblContact.ResetText()
            Me.LblFax.ResetText()
            Me.LblPstNo.ResetText()
            Dim bcustLock As Boolean = True
            Dim DS_CustComments As New DataSet
            ' The id goes in as the @CustId parameter, not spliced into the SQL text.
            Dim cSelect1 As String = "SELECT CUST_ID, CELLNO, CONTACT, PSTNO, EMAIL, FAX, BALANCE FROM CUSTOMER WHERE CUST_ID = @CustId"
            ' The loop ends when Fill succeeds or the user cancels. Each failure shows the SQL error
            ' and the query runs again if the user chooses Retry.
            Do While bcustLock = True
                ' A fresh adapter is made on each attempt, and the Finally block disposes both it
                ' and its command, whether Fill succeeded or threw.
                Dim TRDA_Cust As New VistaDBDataAdapter
                Try
                    TRDA_Cust.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelect1.ToString, SysVar.TConn)
                    TRDA_Cust.SelectCommand.Parameters.AddWithValue("@CustId", cCustCode.ToString)
                    TRDA_Cust.Fill(DS_CustComments, "CUSTOMER")
                    bcustLock = False
                    Exit Do
                Catch ex As Exception
                    ' If the user cancels, DS_CustComments never gets a CUSTOMER table. The
                    ' Contains check below then skips the fill, so the labels cleared above stay
                    ' blank.
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then Exit Do
                Finally
                    If TRDA_Cust.SelectCommand IsNot Nothing Then TRDA_Cust.SelectCommand.Dispose()
                    TRDA_Cust.Dispose()
                End Try
            Loop

            If DS_CustComments.Tables.Contains("CUSTOMER") Then
                ' With zero matching rows the labels stay cleared. If several rows match, each
                ' overwrites the last, so the final row's values show.
                For i As Integer = 0 To DS_CustComments.Tables("CUSTOMER").Rows.Count - 1
                    Me.LblCellNo.Text = SysFunc.ReturnPhoneFormat(DS_CustComments.Tables("CUSTOMER").Rows(i).Item("CELLNO").ToString).ToString.Trim
                    Me.LblContact.Text = DS_CustComments.Tables("CUSTOMER").Rows(i).Item("CONTACT").ToString.Trim
                    Me.LblFax.Text = SysFunc.ReturnPhoneFormat(DS_CustComments.Tables("CUSTOMER").Rows(i).Item("FAX").ToString).ToString.Trim
                    Me.LblPstNo.Text = DS_CustComments.Tables("CUSTOMER").Rows(i).Item("PSTNO").ToString
                Next
            End If
            DS_CustComments.Dispose()
        Else
            ' Cash customer with no Cust_Id. A non-blank phone is passed through FillInSpace to
            ' width 14. It is then used as the PHONE key in CASHCUST, and that record's CONTACT
            ' becomes the contact label.
            cPhone = DBFOpen.GetStrData(TESTTable, "Phone").ToString
            If cPhone.ToString.Trim.Length > 0 Then
                If cPhone.ToString.Trim.Length < 14 Then cPhone = SysFunc.FillInSpace(cPhone.ToString, 14)
                Me.LblContact.Text = DBFOpen.ReturnNameOrDecription("CASHCUST", "PHONE", cPhone.ToString, "CONTACT", "").ToString.Trim
            End If
        End If

        ' The fleet label is shown only for fleet estimates. It was hidden at the top, so a
        ' non-fleet record never inherits it.
        If DBFOpen.GetBooleanData(TESTTable, "FLEETCUST") = True Then
            Me.LblFleet.Visible = True
            Me.LblFleet.Text = "FLEET CUSTOMER"
        Else
            Me.LblFleet.Visible = False
        End If
        Me.LblCust_Id.Text = DBFOpen.GetStrData(TESTTable, "Cust_Id").ToString.Trim
        Me.LblCompany.Text = DBFOpen.GetStrData(TESTTable, "Company").ToString.Trim
        Me.LblAddr1.Text = DBFOpen.GetStrData(TESTTable, "Addr1").ToString.Trim
        Me.LblAddr2.Text = DBFOpen.GetStrData(TESTTable, "Addr2").ToString.Trim
        Me.LblCity.Text = DBFOpen.GetStrData(TESTTable, "City").ToString.Trim
        Me.LblProvince.Text = DBFOpen.GetStrData(TESTTable, "Province").ToString.Trim
        Me.LblPostalCode.Text = DBFOpen.GetStrData(TESTTable, "PostalCode").ToString.Trim
        Me.LblPhone.Text = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TESTTable, "Phone").ToString)
        Me.ChkChgPst.Checked = DBFOpen.GetBooleanData(TESTTable, "ChgPst")
        Me.ChkSupYn.Checked = DBFOpen.GetBooleanData(TESTTable, "SupYn")

        ' Year and Mileage are numeric fields turned to text with CStr, so a stored mileage of
        ' 152300.5 shows as "152300.5".
        Me.LblYear.Text = CStr(DBFOpen.GetInt32Data(TESTTable, "Year"))
        Me.LblMake.Text = DBFOpen.GetStrData(TESTTable, "Make").ToString.Trim
        Me.LblModel.Text = DBFOpen.GetStrData(TESTTable, "Model").ToString.Trim
        Me.LblSixId.Text = DBFOpen.GetStrData(TESTTable, "SixId").ToString.Trim
        Me.LblUnitNo.Text = DBFOpen.GetStrData(TESTTable, "UnitNo").ToString.Trim
        Me.LblVeh_Id.Text = DBFOpen.GetStrData(TESTTable, "Veh_Id").ToString.Trim
        Me.LblMileage.Text = CStr(DBFOpen.GetDoubleData(TESTTable, "Mileage"))
        Me.LblKmMp.Text = DBFOpen.GetStrData(TESTTable, "KmMp").ToString.Trim
        Me.LblRegNo.Text = DBFOpen.GetStrData(TESTTable, "RegNo").ToString.Trim
        Me.LblRemarks.Text = DBFOpen.GetStrData(TESTTable, "Remarks").ToString.Trim
        Me.LblPlateNo.Text = DBFOpen.GetStrData(TESTTable, "PlateNo").ToString.Trim
        Me.LblClaimNo.Text = DBFOpen.GetStrData(TESTTable, "ClaimNo").ToString.Trim
        Me.LblPoNum.Text = DBFOpen.GetStrData(TESTTable, "PoNum").ToString.Trim

        Me.LblEstimate.Text = CStr(DBFOpen.GetInt64Data(TESTTable, "EstNum"))
        Me.LblOfficerName.Text = DBFOpen.GetStrData(TESTTable, "OFFICERNAME").ToString.Trim
        Me.LblBadgeNo.Text = DBFOpen.GetStrData(TESTTable, "BadgeNo").ToString.Trim

        Me.LblPstNo.Text = DBFOpen.GetStrData(TESTTable, "PSTNO").ToString.Trim
        Me.ChkRoadOfficer.Checked = DBFOpen.GetBooleanData(TESTTable, "RoadOfficer")

        ' Money fields use a dollar format with thousands separators and two decimals, so 1234.5
        ' shows as "$1,234.50" and 0 as "$0.00".
        Me.LblParts.Text = Format(DBFOpen.GetDoubleData(TESTTable, "Parts"), "$###,###,##0.00")
        Me.LblLabour.Text = Format(DBFOpen.GetDoubleData(TESTTable, "Labour"), "$###,###,##0.00")
        Me.LblSubTot.Text = Format(DBFOpen.GetDoubleData(TESTTable, "SubTot"), "$###,###,##0.00")
        Me.LblGst.Text = Format(DBFOpen.GetDoubleData(TESTTable, "Gst"), "$#,###,##0.00")
        Me.LblPst.Text = Format(DBFOpen.GetDoubleData(TESTTable, "Pst"), "$#,###,##0.00")
        Me.LblOtherTax1.Text = Format(DBFOpen.GetDoubleData(TESTTable, "OtherTax1"), "$#,###,##0.00")
        Me.LblOtherTax2.Text = Format(DBFOpen.GetDoubleData(TESTTable, "OtherTax2"), "$#,###,##0.00")
        Me.LblOtherTax3.Text = Format(DBFOpen.GetDoubleData(TESTTable, "OtherTax3"), "$#,###,##0.00")
        Me.LblOtherTax4.Text = Format(DBFOpen.GetDoubleData(TESTTable, "OtherTax4"), "$#,###,##0.00")
        Me.LblSupplies.Text = Format(DBFOpen.GetDoubleData(TESTTable, "Supplies"), "$#,###,##0.00")
        Me.LblTotal.Text = Format(DBFOpen.GetDoubleData(TESTTable, "Total"), "$###,###,##0.00")
        Me.LblLevy.Text = Format(DBFOpen.GetDoubleData(TESTTable, "Levy"), "$#,###,##0.00")
        ' A null EstDate leaves only the caption. dDay1 then keeps today's date for the GST
        ' caption lookup.
        If TESTTable.Get("EstDate").IsNull = True Then
            Me.LblEstDate.Text = "Estimate Date: "
        Else
            Me.LblEstDate.Text = "Estimate Date: " + Format(TESTTable.Get("EstDate").Value, "MMM dd, yyyy")
            dDay1 = CDate(TESTTable.Get("EstDate").Value)
        End If

        ' Tax captions come from the SysVar settings. A blank setting leaves whatever text the
        ' control already has.
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            Me.ChkChgPst.Text = "Charge " + SysVar.iPstText.ToString.Trim
            Me.LblPstNoText.Text = SysVar.iPstText.ToString.Trim + " No.:"
        End If
        If SysVar.iOtherTax1Text.ToString.Trim.Length > 0 Then Me.LblOtherTax1Text.Text = SysVar.iOtherTax1Text.ToString.Trim + ":"
        If SysVar.iOtherTax2Text.ToString.Trim.Length > 0 Then Me.LblOtherTax2Text.Text = SysVar.iOtherTax2Text.ToString.Trim + ":"
        If SysVar.iOtherTax3Text.ToString.Trim.Length > 0 Then Me.LblOtherTax3Text.Text = SysVar.iOtherTax3Text.ToString.Trim + ":"
        If SysVar.iOtherTax4Text.ToString.Trim.Length > 0 Then Me.LblOtherTax4Text.Text = SysVar.iOtherTax4Text.ToString.Trim + ":"
        ' The GST caption depends on the date, so an estimate dated in the past shows the GST text
        ' GetTaxText returns for that date.
        If SysVar.iGstText.ToString.Trim.Length > 0 Then Me.LblGstText.Text = SysFunc.GetTaxText("GST", dDay1.Date).ToString.Trim + ":"

    End Sub

    ''' <summary>
    ''' A full garbage collection runs each time the form becomes active.
    ''' </summary>
    Private Sub FrmEst_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Releases the table cursor opened in Load.
    ''' </summary>
    Private Sub FrmEst_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TESTTable.Close()
        TESTTable.Dispose()
        cIndex = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Order matters here. The table must be opened and its index set before Last, and LoadEstRec
    ''' reads the row Last lands on, so the form opens at the last estimate in ESTIMATE_ESTNUM
    ''' order.
    ''' </summary>
    Private Sub FrmEst_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TESTTable = DBFOpen.OpenOneFile("ESTIMATE")
        cIndex = "ESTIMATE_ESTNUM"
        TESTTable.ActiveIndex = cIndex.ToString
        TESTTable.Last()
        ' When RetIsItUS is true, the labour captions on the label, menus and toolbar switch to
        ' the "Labor" spelling.
        If SysFunc.RetIsItUS = True Then
            Me.LblLabourCap.Text = "Labor:"
            Me.MnuLabour.Text = "&Labor"
            Me.MnuEditEstLabour.Text = "Estimate &Labor Detail"
            Me.TSLabour.Text = "Labor"
            Me.TSLabour.ToolTipText = "Estimate Labor"
        End If
        LoadEstRec()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the customer editor for the estimate's customer. It does nothing when the Cust_Id
    ''' label is blank or the user lacks write access to customer maintenance.
    ''' </summary>
    Private Sub MnuEditCustomer_Click(sender As Object, e As EventArgs) Handles MnuEditCustomer.Click
        Dim cCode As String = Me.LblCust_Id.Text.ToString.Trim

        If cCode.ToString.Length <= 0 Then Return
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = False Then
            Return
        End If

        ' The estimate number is read back from the label. Val takes the leading number, so "1042"
        ' gives 1042 and a blank label gives 0.
        Dim iEstNum As Int64 = CLng(Val(Me.LblEstimate.Text.ToString))

        Dim Mthod As String = "EDIT"
        Dim frm1 As New CustEdit(cCode.ToString, False, Mthod.ToString)
        Dim ret As DialogResult = frm1.ShowDialog(Me)
        If ret = Windows.Forms.DialogResult.OK Then
            ' After the dialog returns OK, the key string "ESTNUM:1042" finds the same estimate
            ' again on the ESTIMATE_ESTNUM index, and the reload shows the changed customer data.
            TESTTable.Find("ESTNUM:" + CStr(iEstNum), "ESTIMATE_ESTNUM", False, False)
            LoadEstRec()
        End If
        frm1.Dispose()
    End Sub

    ''' <summary>
    ''' Edits the displayed estimate's header in EstHead, in EDIT mode, then finds and reloads it on
    ''' OK.
    ''' </summary>
    Private Sub MnuEditEstHeader_Click(sender As Object, e As EventArgs) Handles MnuEditEstHeader.Click
        Dim iEstNum As Int64
        Dim Mthod As String

        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then
            Return
        End If
        iEstNum = CLng(Val(Me.LblEstimate.Text.ToString))
        Mthod = "EDIT"
        Dim frm1 As New EstHead(iEstNum, Mthod.ToString)
        Dim ret As DialogResult = frm1.ShowDialog(Me)
        If ret = Windows.Forms.DialogResult.OK Then
            TESTTable.Find("ESTNUM:" + CStr(iEstNum), "ESTIMATE_ESTNUM", False, False)
            LoadEstRec()
        End If
        frm1.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as the header edit, using the labour detail dialog EstLab.
    ''' </summary>
    Private Sub MnuEditEstLabour_Click(sender As Object, e As EventArgs) Handles MnuEditEstLabour.Click
        Dim iEstNum As Int64
        Dim Mthod As String

        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then
            Return
        End If
        iEstNum = CLng(Val(Me.LblEstimate.Text.ToString))
        Mthod = "EDIT"
        Dim frm1 As New EstLab(iEstNum, Mthod.ToString)
        Dim ret As DialogResult = frm1.ShowDialog(Me)
        If ret = Windows.Forms.DialogResult.OK Then
            TESTTable.Find("ESTNUM:" + CStr(iEstNum), "ESTIMATE_ESTNUM", False, False)
            LoadEstRec()
        End If
        frm1.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as the header edit, using the parts dialog EstPart.
    ''' </summary>
    Private Sub MnuEditEstParts_Click(sender As Object, e As EventArgs) Handles MnuEditEstParts.Click
        Dim iEstNum As Int64
        Dim Mthod As String

        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then
            Return
        End If

        iEstNum = CLng(Val(Me.LblEstimate.Text.ToString))
        Mthod = "EDIT"
        Dim frm1 As New EstPart(iEstNum, Mthod.ToString)
        Dim ret As DialogResult = frm1.ShowDialog(Me)
        If ret = Windows.Forms.DialogResult.OK Then
            TESTTable.Find("ESTNUM:" + CStr(iEstNum), "ESTIMATE_ESTNUM", False, False)
            LoadEstRec()
        End If
        frm1.Dispose()
    End Sub

    Private Sub MnuEstimateExit_Click(sender As Object, e As EventArgs) Handles MnuEstimateExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The search dialog gets the current estimate number and the active index name. On OK it reads
    ''' the chosen estimate from SysVar.iEstimateNum and the index name from SysVar.iRetData.
    ''' </summary>
    Private Sub MnuFind_Click(sender As Object, e As EventArgs) Handles MnuFind.Click
        Dim Mthod As String
        Dim iEstNum As Int64

        iEstNum = CLng(Val(Me.LblEstimate.Text.ToString))
        Mthod = cIndex.ToString
        Dim frm1 As New EstSch(iEstNum, Mthod.ToString)
        Dim ret As DialogResult = frm1.ShowDialog(Me)
        If ret = Windows.Forms.DialogResult.OK Then
            iEstNum = SysVar.iEstimateNum
            ' The find always uses ESTIMATE_ESTNUM. The new cIndex is only set on the table when
            ' LoadEstRec runs.
            TESTTable.Find("ESTNUM:" + CStr(iEstNum), "ESTIMATE_ESTNUM", False, False)
            cIndex = SysVar.iRetData.ToString
            LoadEstRec()
        End If
        frm1.Dispose()
    End Sub

    Private Sub MnuLabour_Click(sender As Object, e As EventArgs) Handles MnuLabour.Click
        ' Menu shortcut that runs the same code as the labour toolbar and edit menu.
        MnuEditEstLabour_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens EstHead in ADD mode with estimate number 0. On OK it moves to the number left in
    ''' SysVar.iEstimateNum and shows it.
    ''' </summary>
    Private Sub MnuNewEstimate_Click(sender As Object, e As EventArgs) Handles MnuNewEstimate.Click
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Return
        Dim iEstNum As Int64 = 0
        Dim Mthod As String = "ADD"
        Dim frm1 As New EstHead(iEstNum, Mthod.ToString)
        Dim ret As DialogResult = frm1.ShowDialog(Me)
        If ret = Windows.Forms.DialogResult.OK Then
            TESTTable.Find("ESTNUM:" + CStr(SysVar.iEstimateNum), "ESTIMATE_ESTNUM", False, False)
            LoadEstRec()
        End If
        frm1.Dispose()
    End Sub

    ''' <summary>
    ''' If the step runs past the end, it steps back one. The cursor then stays on the last record,
    ''' and LoadEstRec does not take its early return.
    ''' </summary>
    Private Sub MnuNext_Click(sender As Object, e As EventArgs) Handles MnuNext.Click
        TESTTable.MoveBy(1)
        If TESTTable.EndOfTable = True Then TESTTable.MoveBy(-1)
        LoadEstRec()
    End Sub

    Private Sub MnuParts_Click(sender As Object, e As EventArgs) Handles MnuParts.Click
        MnuEditEstParts_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Going before the first row snaps back to First, so the first record stays shown.
    ''' </summary>
    Private Sub MnuPrevious_Click(sender As Object, e As EventArgs) Handles MnuPrevious.Click
        TESTTable.MoveBy(-1)
        If TESTTable.StartOfTable = True Then TESTTable.First()
        LoadEstRec()
    End Sub

    ''' <summary>
    ''' Needs the "WV" access level. The wait cursor is shown while the print dialog for the
    ''' displayed estimate runs.
    ''' </summary>
    Private Sub MnuPrintEstimate_Click(sender As Object, e As EventArgs) Handles MnuPrintEstimate.Click
        Dim iEst As Int64
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = False Then Return
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        iEst = CLng(Val(Me.LblEstimate.Text.ToString))
        Dim fr As New PrEst(iEst)
        fr.ShowDialog(Me)
        fr.Dispose()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Turns the displayed estimate into a new invoice after the user confirms. If the estimate
    ''' number is not found, nothing is created.
    ''' </summary>
    Private Sub MnuInvoiceEstimate_Click(sender As Object, e As EventArgs) Handles MnuInvoiceEstimate.Click
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = False Then Return
        Dim iEstNum As Int64
        Dim x As Object
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        iEstNum = CLng(Val(Me.LblEstimate.Text.ToString))
        If TESTTable.Find("ESTNUM:" + CStr(iEstNum), "ESTIMATE_ESTNUM", False, False) = True Then
            ' A positive Invoice field means the estimate was invoiced before. The user is shown
            ' that invoice number and asked whether to make another.
            If DBFOpen.GetInt64Data(TESTTable, "Invoice") > 0 Then
                x = MsgBox("Estimate already Invoiced!  Invoice Number: " + CStr(DBFOpen.GetInt64Data(TESTTable, "Invoice")) + ".  Create Another Invoice from Estimate Data?", vbYesNo, "Invoice Estimate")
                If x = vbNo Then Return
            Else
                x = MsgBox("Invoice Displayed Estimate?", vbYesNo, "Create New Invoice From Estimate Displayed")
                If x = vbNo Then GoTo ExitJmp
            End If
            Dim StatusFr As New FrmStatus
            StatusFr.Show("Creating New Invoice from Estimate. Please Wait...")
            ' EstimateToInvoice returns the new invoice number. The number is announced only when
            ' it is positive.
            Dim nInvoice As Int64 = EstToInv.EstimateToInvoice(iEstNum)
            StatusFr.Dispose()
            If nInvoice > 0 Then
                MsgBox("Invoice Number Created From Estimate Displayed: " + CStr(nInvoice), vbOKOnly, "Estimate Transfer to Invoice Complete")
            End If
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
ExitJmp:

    End Sub
    ''' <summary>
    ''' Toolbar buttons are matched by their trimmed, uppercased Name and passed to the same
    ''' handlers as the menus. Names not listed here do nothing.
    ''' </summary>
    Private Sub TSEstimate_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TSEstimate.ItemClicked
        Dim cCtrl As String = e.ClickedItem.Name.ToString.Trim.ToUpper
        Select Case cCtrl
            Case "TSEXIT"
                MnuEstimateExit_Click(sender, e)
            Case "TSPRINT"
                MnuPrintEstimate_Click(sender, e)
            Case "TSFIND"
                MnuFind_Click(sender, e)
            Case "TSNEW"
                MnuNewEstimate_Click(sender, e)
            Case "TSPARTS"
                MnuEditEstParts_Click(sender, e)
            Case "TSLABOUR"
                MnuEditEstLabour_Click(sender, e)
            Case "TSNEXT"
                MnuNext_Click(sender, e)
            Case "TSPREVIOUS"
                MnuPrevious_Click(sender, e)
        End Select
    End Sub
End Class
