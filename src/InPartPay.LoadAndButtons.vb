' Lets the user list, add, edit and delete the part lines received against one vendor's payable
' invoice, and keeps the PARTS stock counts in step when a line is removed. Load opens the PARTS,
' INADJ and PODET tables, reads the vendor's tax flags and, when both vendor and invoice are set,
' fills the grid through OpenDatabases. Each grid reload or button press picks a line id into
' nAdjId, and LoadInAdjRec fills or blanks the entry fields from it. LoadInAdjRec also records the
' line's part code, quantity and core quantity in cOldPartNo, nOldQty and nOldCoreQty.
' UpdatePartsTableRec subtracts those values, so it must run after LoadInAdjRec has loaded the
' same line. BtnSet switches the form between browse mode and edit mode.
Partial Public Class InPartPay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the invoice's unposted part lines into the grid, then shows the first row (or blank
    ''' fields when there are none). The loop runs the query again after each error message and ends
    ''' after a fill and bind succeed, or when the user cancels.
    ''' </summary>
    Private Sub OpenDatabases()
        ' Only a successful fill and bind, or a Cancel answer to the error box, clears this flag,
        ' so a Retry answer runs the whole query again.
        Dim bAgain As Boolean = True
        Dim cVendor As String = TxtVendor.Text.ToString.Trim
        Dim cInvNum As String = TxtInvoiceNum.Text.ToString.Trim
        ' Both keys go through SysFunc.FillInSpace at width 20, the same treatment
        ' LoadVendorTaxCheck and UpdatePartsTableRec give their keys before matching.
        cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
        cInvNum = SysFunc.FillInSpace(cInvNum.ToString, 20)
        Dim lsSetFields As String = "PARTNO, VENDOR, PAYABLEINVOICE, DATEREC, PARTNO, TYPE, QTY, PRICE, COST, " &
                    "NOTES, ADJID, PAYABLEPOSTED"
        ' The vendor and invoice values are passed as parameters rather than joined into the SQL
        ' text. The WHERE clause keeps only lines with PAYABLEPOSTED False, and the rows are
        ' ordered oldest DATEREC first.
        Dim cSearch As String = "SELECT " & lsSetFields.ToString & " FROM INADJ " &
                                "WHERE VENDOR = @VENDOR"
        cSearch = cSearch.ToString & " AND PAYABLEINVOICE = @PAYABLEINVOICE" &
            " AND PAYABLEPOSTED = False ORDER BY DATEREC"
        Do While bAgain
            Try
                Dim daTransact As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSearch.ToString, SysVar.TConn)
                }
                daTransact.SelectCommand.Parameters.AddWithValue("@VENDOR", cVendor.ToString)
                daTransact.SelectCommand.Parameters.AddWithValue("@PAYABLEINVOICE", cInvNum.ToString)
                ' Each pass replaces dsInAdj with a new DataSet, and FormClosing disposes
                ' whichever one is current.
                dsInAdj = New DataSet
                daTransact.Fill(dsInAdj, "INADJ")
                DbGInAdj.SetDataBinding(dsInAdj, "INADJ", True)
                ' The flag is cleared before the row load below. If LoadInAdjRec then throws, the
                ' error box still appears, but the query does not run again whichever button is
                ' pressed.
                bAgain = False
                daTransact.Dispose()
                ' A negative Bookmark means the result has no current row. nAdjId 0 then makes
                ' LoadInAdjRec blank the fields, unless lNewInAdj is set.
                If DbGInAdj.Bookmark < 0 Then
                    nAdjId = 0
                    LoadInAdjRec()
                Else
                    ' The cell in column 8 of the current row, converted with Val, becomes nAdjId,
                    ' and LoadInAdjRec looks that value up by ADJID in INADJ.
                    nAdjId = Val(DbGInAdj(DbGInAdj.Bookmark, 8))
                    LoadInAdjRec()
                End If
            Catch Ex As Exception
                ' Retry leaves bAgain True and loops back to a fresh adapter and DataSet. Cancel
                ' ends the loop.
                If MsgBox(Ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Inventory Receive Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bAgain = False
                End If
            End Try
        Loop
    End Sub
    ''' <summary>
    ''' BtnSet(True) enters edit mode: the grid, the vendor and invoice boxes and the browse buttons
    ''' are disabled, Save and Cancel are shown, and the entry fields are enabled. BtnSet(False)
    ''' reverses each of these settings. The AP code list, the user PO box and the three check boxes
    ''' are not touched here.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnAdd.Enabled = Not lSet
        BtnPost.Enabled = Not lSet
        BtnEdit.Enabled = Not lSet
        BtnDelete.Enabled = Not lSet
        BtnExit.Enabled = Not lSet
        DbGInAdj.Enabled = Not lSet
        TxtVendor.Enabled = Not lSet
        TxtInvoiceNum.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        C1NPoNum.Enabled = lSet
        TxtPartNo.Enabled = lSet
        TxtNotes.Enabled = lSet
        C1DDateRec.Enabled = lSet
        C1NQty.Enabled = lSet
        C1NCost.Enabled = lSet
        C1NPrice.Enabled = lSet
        C1NDisCount.Enabled = lSet
        C1NCoreCost.Enabled = lSet
        C1NCoreQty.Enabled = lSet
        C1NAmount.Enabled = lSet
        C1NFreight.Enabled = lSet
        C1NGST.Enabled = lSet
        C1NOtherAmt.Enabled = lSet
        C1NLevy.Enabled = lSet
        C1NPst.Enabled = lSet
        C1NSubTot.Enabled = lSet
        C1NTotal.Enabled = lSet
        C1NTotalCore.Enabled = lSet
        C1NTotalPart.Enabled = lSet
    End Sub
    ''' <summary>
    ''' Backs the last loaded line out of its PARTS record. For example, with Qty 50, QtyIn 30 and
    ''' nOldQty 10, the record is posted as Qty 40 and QtyIn 20. If the part is not found or
    ''' LockRecord returns False, nothing is written.
    ''' </summary>
    Private Sub UpdatePartsTableRec(ByVal nAdId As Long)
        Dim cPartNo As String = cOldPartNo.ToString.Trim.ToUpper
        Dim nQtyIn As Long
        Dim nCurQty As Long
        ' Codes shorter than 20 characters are padded before the index search, and longer ones are
        ' searched as they are.
        If cPartNo.ToString.Length < 20 Then
            cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        End If
        If TINVENTORYTable.Find("PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString),
            "PARTS_PARTNO", False, False) Then
            If DBFOpen.LockRecord(TINVENTORYTable, "Parts Inventory Record") Then
                nCurQty = DBFOpen.GetInt64Data(TINVENTORYTable, "Qty")
                nQtyIn = DBFOpen.GetInt64Data(TINVENTORYTable, "QtyIn") - nOldQty
                nCurQty = nCurQty - nOldQty
                TINVENTORYTable.PutInt64("Qty", nCurQty)
                TINVENTORYTable.PutInt64("QtyIn", nQtyIn)
                ' Core counts are backed out the same way, but only for parts flagged COREPART.
                ' The COREADJ row carrying this adjustment id is deleted along with them.
                If DBFOpen.GetBooleanData(TINVENTORYTable, "COREPART") Then
                    nCurQty = DBFOpen.GetInt64Data(TINVENTORYTable, "CoreQty")
                    nQtyIn = DBFOpen.GetInt64Data(TINVENTORYTable, "CoreQtyIn") - nOldCoreQty
                    nCurQty = nCurQty - nOldCoreQty
                    TINVENTORYTable.PutInt64("CoreQty", nCurQty)
                    TINVENTORYTable.PutInt64("CoreQtyIn", nQtyIn)
                    DBFOpen.DeleteInt64RecordFromTable("COREADJ", "ADJID", nAdId)
                End If
                ' Post writes both counts before the lock taken above is released.
                TINVENTORYTable.Post()
                TINVENTORYTable.Unlock(TINVENTORYTable.CurrentRow.RowId)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets lVendGst and lVendPst from the vendor's CHGGST and CHGPST columns. Both flags are
    ''' cleared first, so a blank vendor, no matching row or a query error leaves both False.
    ''' </summary>
    Private Sub LoadVendorTaxCheck()
        Dim cVendor As String = TxtVendor.Text.ToString.Trim.ToUpper
        Dim nCount As Integer
        lVendGst = False : lVendPst = False
        If cVendor.ToString.Length > 0 Then
            cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
            Dim dsVendor As New DataSet
            Dim cSearch As String = "SELECT VENDOR, CHGPST, CHGGST FROM VENDOR WHERE VENDOR = @VENDOR"
            Try
                Dim daTransact As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSearch.ToString, SysVar.TConn)
                }
                daTransact.SelectCommand.Parameters.AddWithValue("@VENDOR", cVendor.ToString)
                daTransact.Fill(dsVendor, "VENDOR")
                daTransact.Dispose()
            Catch Ex As Exception
                MsgBox(Ex.Message, MsgBoxStyle.Critical, "Vendor Database Connection - SQL Error")
                ' Returning here skips the loop, so both flags stay at the False set above.
                Exit Sub
            End Try
            ' When several rows match, the last row's flags win, and with no rows the loop does
            ' not run.
            For nCount = 0 To dsVendor.Tables("VENDOR").Rows.Count - 1 Step 1
                lVendGst = CType(dsVendor.Tables("VENDOR").Rows(nCount).Item("CHGGST"), Boolean)
                lVendPst = CType(dsVendor.Tables("VENDOR").Rows(nCount).Item("CHGPST"), Boolean)
            Next
            dsVendor.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Has three outcomes. A new line (lNewInAdj) gets blank fields and tax boxes taken from the
    ''' vendor flags. nAdjId 0, or an id not found in INADJ, gets blank fields with every box
    ''' unchecked. Otherwise the fields are filled from the stored INADJ record.
    ''' </summary>
    Private Sub LoadInAdjRec()
        ' The tax captions change only when tax text is configured. The GST captions use today's
        ' date here and are replaced below with the record's DateRec for a stored line.
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString
            LblPst.Text = SysVar.iPstText.ToString.Trim & ":"
            LblTotPSTText.Text = "Total " & SysVar.iPstText.ToString.Trim & ":"
        End If
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            ChkChgGst.Text = "Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim
            LblGst.Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & ":"
            LblTotGstText.Text = "Total " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & ":"
        End If
        ' The default AP code is PARTS when the list has it, otherwise the first entry. A stored
        ' line overwrites this with its own ApCode below.
        If C1CApCode.FindStringExact("PARTS") >= 0 Then
            C1CApCode.SelectedIndex = C1CApCode.FindStringExact("PARTS")
        Else
            If C1CApCode.ListCount > 0 Then
                C1CApCode.SelectedIndex = 0
            End If
        End If
        LblTaxable.ResetText()
        ' The backed-out values are reset first, so any branch that does not fill them leaves
        ' UpdatePartsTableRec with zero to subtract.
        cOldPartNo = "" : nOldCoreQty = 0 : nOldQty = 0
        LblPart.ResetText()
        If lNewInAdj Then
            C1NPoNum.Value = 0
            TxtUserPoNum.Text = ""
            C1DDateRec.Value = Now.Date
            TxtNotes.Text = ""
            TxtPartNo.Text = ""
            C1NQty.Value = 0
            C1NPrice.Value = 0
            C1NCost.Value = 0
            C1NCoreQty.Value = 0
            C1NCoreCost.Value = 0
            C1NDisCount.Value = 0
            C1NAmount.Value = 0
            C1NFreight.Value = 0
            C1NGST.Value = 0
            C1NOtherAmt.Value = 0
            C1NPst.Value = 0
            C1NSubTot.Value = 0
            C1NTotal.Value = 0
            C1NTotalCore.Value = 0
            C1NTotalPart.Value = 0
            C1NLevy.Value = 0
            ChkChgPst.Checked = lVendPst
            ChkChgGst.Checked = lVendGst
            ' When SysFunc.RetIsItUS returns False, a new line always has GST checked, whatever
            ' the vendor's CHGGST flag.
            If Not SysFunc.RetIsItUS() Then
                ChkChgGst.Checked = True
            End If
            ChkCalcTax.Checked = False
            TxtPartNo.Focus()
        Else
            If nAdjId = 0 Then
                C1NPoNum.Value = 0
                TxtUserPoNum.Text = ""
                C1DDateRec.Value = Now.Date
                TxtNotes.Clear()
                TxtPartNo.Text = ""
                C1NQty.Value = 0
                C1NPrice.Value = 0
                C1NCost.Value = 0
                C1NCoreQty.Value = 0
                C1NCoreCost.Value = 0
                C1NAmount.Value = 0
                C1NLevy.Value = 0
                C1NFreight.Value = 0
                C1NGST.Value = 0
                C1NOtherAmt.Value = 0
                C1NPst.Value = 0
                C1NSubTot.Value = 0
                C1NDisCount.Value = 0
                C1NTotal.Value = 0
                C1NTotalCore.Value = 0
                C1NTotalPart.Value = 0
                ChkChgPst.Checked = False
                ChkChgGst.Checked = False
                ChkCalcTax.Checked = False
            Else
                ' The record is searched on the INADJ_ADJID index with the id chosen from the
                ' grid.
                If TADJUSTTable.Find("ADJID:" & nAdjId, "INADJ_ADJID", False, False) Then
                    Dim nPoNum As Long
                    cOldPartNo = DBFOpen.GetStrData(TADJUSTTable, "PartNo").ToString.Trim
                    TxtPartNo.Text = cOldPartNo.ToString.Trim
                    TxtVendor.Text = DBFOpen.GetStrData(TADJUSTTable, "Vendor").ToString.Trim
                    ' A null DateRec clears the date box and leaves the GST captions set from
                    ' today's date.
                    If TADJUSTTable.Get("DateRec").IsNull Then
                        C1DDateRec.Clear()
                    Else
                        C1DDateRec.Value = TADJUSTTable.Get("DateRec").Value
                        If SysVar.iGstText.ToString.Trim.Length > 0 Then
                            ChkChgGst.Text = "Charge " & SysFunc.GetTaxText("GST", TADJUSTTable.Get("DateRec").Value).ToString.Trim
                            LblGst.Text = SysFunc.GetTaxText("GST", TADJUSTTable.Get("DateRec").Value).ToString.Trim & ":"
                        End If
                    End If
                    ' FindString matches the first entry that begins with the stored ApCode text.
                    C1CApCode.SelectedIndex = C1CApCode.FindString(DBFOpen.GetStrData(TADJUSTTable, "ApCode").ToString.Trim)
                    C1NPrice.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Price")
                    nPoNum = DBFOpen.GetInt64Data(TADJUSTTable, "PoNum")
                    C1NPoNum.Value = nPoNum
                    TxtNotes.Text = DBFOpen.GetStrData(TADJUSTTable, "Notes").ToString.Trim
                    C1NQty.Value = DBFOpen.GetInt64Data(TADJUSTTable, "Qty")
                    C1NCost.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Cost")
                    C1NCoreQty.Value = DBFOpen.GetInt64Data(TADJUSTTable, "CoreQty")
                    C1NCoreCost.Value = DBFOpen.GetDoubleData(TADJUSTTable, "CoreCost")
                    ' The stored quantities are kept as they were saved, so a delete subtracts
                    ' exactly what this line recorded, even if the boxes are changed later.
                    nOldQty = DBFOpen.GetInt64Data(TADJUSTTable, "Qty")
                    nOldCoreQty = DBFOpen.GetInt64Data(TADJUSTTable, "CoreQty")
                    ' Set before the stored amounts, which replace what the boxes' recalculation wrote.
                    ChkCalcTax.Checked = DBFOpen.GetBooleanData(TADJUSTTable, "CalcTax")
                    ChkChgGst.Checked = DBFOpen.GetBooleanData(TADJUSTTable, "ChgGst")
                    ChkChgPst.Checked = DBFOpen.GetBooleanData(TADJUSTTable, "ChgPst")
                    C1NLevy.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Levy")
                    C1NAmount.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Amount")
                    C1NFreight.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Freight")
                    C1NGST.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Gst")
                    C1NOtherAmt.Value = DBFOpen.GetDoubleData(TADJUSTTable, "OtherAmt")
                    C1NPst.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Pst")
                    C1NDisCount.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Discount")
                    C1NSubTot.Value = DBFOpen.GetDoubleData(TADJUSTTable, "SubTot")
                    C1NTotal.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Total")
                    C1NTotalCore.Value = DBFOpen.GetDoubleData(TADJUSTTable, "TotalCore")
                    C1NTotalPart.Value = DBFOpen.GetDoubleData(TADJUSTTable, "TotalPart")
                    ' The taxable label is Amount plus Levy minus Discount from the stored values.
                    ' For example, 100 + 5 − 10 shows as $95.00.
                    Dim nTotal As Double = DBFOpen.GetDoubleData(TADJUSTTable, "Amount") +
                        DBFOpen.GetDoubleData(TADJUSTTable, "Levy")
                    nTotal = nTotal - DBFOpen.GetDoubleData(TADJUSTTable, "Discount")
                    LblTaxable.Text = Format(nTotal, "$##,###,##0.00")
                    ' The code is padded only for the PARTS description lookup and then trimmed
                    ' back. UpdatePartsTableRec pads it again itself.
                    cOldPartNo = SysFunc.FillInSpace(cOldPartNo.ToString, 20)
                    LblPart.Text = DBFOpen.ReturnNameOrDecription("PARTS", "PARTNO", cOldPartNo.ToString, "DESCRIPT", "").ToString.Trim
                    cOldPartNo = cOldPartNo.ToString.Trim
                    ' The in-house PO number is looked up only when the system PO number is
                    ' positive.
                    If nPoNum > 0 Then
                        TxtUserPoNum.Text = DBFOpen.ReturnNameOrDecription64("PO", "PONUM", nPoNum, "USERPONUM", "").ToString.Trim
                    End If
                Else
                    C1NPoNum.Value = 0
                    TxtUserPoNum.Text = ""
                    C1DDateRec.Value = Now.Date
                    TxtNotes.Clear()
                    TxtPartNo.Text = ""
                    C1NQty.Value = 0
                    C1NPrice.Value = 0
                    C1NCost.Value = 0
                    C1NCoreQty.Value = 0
                    C1NCoreCost.Value = 0
                    C1NAmount.Value = 0
                    C1NFreight.Value = 0
                    C1NGST.Value = 0
                    C1NOtherAmt.Value = 0
                    C1NPst.Value = 0
                    C1NLevy.Value = 0
                    C1NDisCount.Value = 0
                    C1NSubTot.Value = 0
                    C1NTotal.Value = 0
                    C1NTotalCore.Value = 0
                    C1NTotalPart.Value = 0
                    ChkChgPst.Checked = False
                    ChkChgGst.Checked = False
                    ChkCalcTax.Checked = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Disposes the grid's DataSet, resets the form-level state, and closes and disposes the three
    ''' tables opened in Load.
    ''' </summary>
    Private Sub InPartPay_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If dsInAdj IsNot Nothing Then
            dsInAdj.Dispose()
        End If
        nAdjId = 0 : nTotal = 0 : lNewInAdj = False : lDClick = False
        lAddErr = False : nOldQty = 0 : nOldCoreQty = 0
        cOldPartNo = Nothing : lVendGst = False : lVendPst = False
        TINVENTORYTable.Close()
        TPODETAILTable.Close()
        TADJUSTTable.Close()
        TINVENTORYTable.Dispose()
        TPODETAILTable.Dispose()
        TADJUSTTable.Dispose()
        GC.Collect()
    End Sub
    Private Sub InPartPay_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab so it moves to the next field. The key press is
            ' suppressed so the control never receives the Enter itself.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub InPartPay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The three tables are opened before anything else, because LoadInAdjRec,
        ' UpdatePartsTableRec and FormClosing all use them.
        TINVENTORYTable = DBFOpen.OpenOneFile("PARTS")
        TADJUSTTable = DBFOpen.OpenOneFile("INADJ")
        TPODETAILTable = DBFOpen.OpenOneFile("PODET")
        ToolTip.SetToolTip(TxtPartNo, "Enter a Part Code this Item Received applies to. Press F5 or Double Click to Browse.")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor (Part Supplier) to receive parts and create Payable Invoice for. Press F5 or Double CLick to Browse")
        ToolTip.SetToolTip(C1NPoNum, "Enter System generated Purchase Order Number.  Press F5 or Double CLick to Browse Purchase Orders outstanding by Vendor and Part")
        ToolTip.SetToolTip(C1NPrice, "Enter Selling Price per unit")
        ToolTip.SetToolTip(TxtUserPoNum, "Enter In-House Purchase Order Number.")
        ToolTip.SetToolTip(C1DDateRec, "Enter Date Received")
        ToolTip.SetToolTip(C1NCost, "Enter Cost per unit")
        ToolTip.SetToolTip(C1NLevy, "Total Environmental Handling fee (Levy)")
        ToolTip.SetToolTip(C1NQty, "Enter Quantity received")
        ToolTip.SetToolTip(C1NCoreCost, "Enter Core Cost per unit")
        ToolTip.SetToolTip(C1NDisCount, "Enter Discount on this line item")
        ToolTip.SetToolTip(C1NCoreQty, "Enter Core Quantity received")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes or description to this Part Item Received and payables")
        ToolTip.SetToolTip(C1NAmount, "Total Parts and Core Cost for Payables before taxes")
        ToolTip.SetToolTip(C1NSubTot, "Sub-Total - System calculates Amount plus taxes")
        ToolTip.SetToolTip(C1NFreight, "Enter Freight Charges not subject to taxes.")
        ToolTip.SetToolTip(C1NOtherAmt, "Enter Other Amount not subject to taxes.")
        ToolTip.SetToolTip(C1NTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NTotalCore, "Total Core Cost")
        ToolTip.SetToolTip(C1NTotalPart, "Total Part Cost")
        ToolTip.SetToolTip(C1NPst, "Calculated " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkCalcTax, "Check to calculate taxes manually")
        ToolTip.SetToolTip(BtnAdd, "Add Part item on Vendor Invoice")
        ToolTip.SetToolTip(BtnEdit, "Edit Part item Selected")
        ToolTip.SetToolTip(BtnDelete, "Delete Part item Selected")
        ToolTip.SetToolTip(BtnPost, "Post and Close Vendor Invoice - takes you to Payable screen to post")
        ToolTip.SetToolTip(BtnSave, "Save Part Received Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel changes or Addition")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Receive Parts Screen")
        lVendPst = True : lVendGst = True
        LoadTaxDefaultValues()
        LoadApCode()
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        TxtInvoiceNum.CharacterCasing = CharacterCasing.Upper
        TxtUserPoNum.CharacterCasing = CharacterCasing.Upper
        TxtVendor.Text = cRecVendor.ToString.Trim
        TxtInvoiceNum.Text = cRecInvNum.ToString.Trim
        ' LoadVendorTaxCheck clears both vendor flags before reading them, so the flags here come
        ' from the vendor's record, not from the True set above.
        LoadVendorTaxCheck()
        lDClick = False : lAddErr = False
        BtnSet(False)
        ' The invoice total and the grid are loaded only when both the passed vendor and the
        ' passed invoice number are non-blank.
        If cRecVendor.ToString.Trim.Length > 0 And cRecInvNum.ToString.Trim.Length > 0 Then
            TotalPayableInvoice()
            OpenDatabases()
        End If
        DbGInAdj.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGInAdj)
        C1SpellCheck.SetActiveSpellChecking(TxtNotes, True)
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' The PO detail id and quantity are reset for each new line before any check.
        nPoDetId = 0 : nPoQty = 0
        ' Adding requires a vendor, an invoice number and an AP code. ScrAccess must also grant
        ' write access to parts maintenance before edit mode is entered.
        If TxtVendor.Text.ToString.Trim.Length > 0 And TxtInvoiceNum.Text.ToString.Trim.Length > 0 And
            C1CApCode.Text.ToString.Trim.Length > 0 Then
            If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
                BtnSet(True)
                lNewInAdj = True : lAddErr = False
                LoadInAdjRec()
                TxtPartNo.Focus()
            End If
        Else
            MsgBox("Please Enter Vendor, Payable Invoice Number and Payable Type before you can add Parts Item purchased/received",
                   MsgBoxStyle.Information, "Add Parts Purchase / Receipt Detail")
        End If
    End Sub
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If DbGInAdj.Bookmark >= 0 Then
            ' Edit takes the same grid cell that OpenDatabases uses as the line id. Loading with
            ' lNewInAdj False also records the line's old part and quantities.
            Dim nAdId As Long = Val(DbGInAdj(DbGInAdj.Bookmark, 8).ToString)
            nAdjId = nAdId
            BtnSet(True)
            lNewInAdj = False
            LoadInAdjRec()
            TxtPartNo.Focus()
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If DbGInAdj.Bookmark >= 0 AndAlso SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
            ' The form is put back in browse mode before the prompt, whatever the answer.
            BtnSet(False)
            If MsgBox("Delete Parts Item from Vendor Invoice record Selected?", MsgBoxStyle.YesNo,
                        "Delete Parts Item from Vendor Invoice") = MsgBoxResult.Yes Then
                Dim nAdId As Long = Val(DbGInAdj(DbGInAdj.Bookmark, 8).ToString)
                ' The line's quantities come back off the part's stock first, as an edit backs
                ' them out.
                nAdjId = nAdId
                LoadInAdjRec()
                UpdatePartsTableRec(nAdId)
                ' The INADJ row is removed only after the part record has been adjusted. The
                ' invoice total and the grid are then rebuilt from what remains.
                DBFOpen.DeleteInt64RecordFromTable("INADJ", "ADJID", nAdId)
                TotalPayableInvoice()
                OpenDatabases()
                MsgBox("Parts Item Deleted from Vendor Invoice!", MsgBoxStyle.Critical, "Delete Parts Code Record")
            End If
        End If
    End Sub
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' With lNewInAdj cleared and nAdjId unchanged, the reload shows the stored line again, or
        ' blank fields when the id is 0, and drops the edits.
        lNewInAdj = False
        LoadInAdjRec()
        BtnSet(False)
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was shown with ShowDialog, and FormClosing
        ' then runs the cleanup.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
