' Records parts received against a vendor payable invoice and posts that invoice through a hold
' dialog. Saving runs in a fixed order: check the error flag and quantities, lock the inventory
' part (and, when editing, the adjustment row), write the adjustment row, add the received
' quantities and new prices to the inventory row, optionally insert a COREADJ row, update the
' purchase order status, then reload, retotal and reselect the saved row. The field validators
' fill price, cost, PO number and descriptions from inventory and PO detail rows, and set lAddErr
' and nPoDetId, which the save relies on. The grid handlers keep nAdjId in step with the selected
' row by reading column 8 and then reload the record. Option Compare Text makes every String "="
' in this file case-insensitive.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports VistaDB.DDA

Partial Public Class InPartPay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posting needs a selected grid row, a vendor, an invoice number, an AP code and write access
    ''' to AP maintenance; if any is missing it returns without a message. The follow-up steps run
    ''' only when the PayableHold dialog returns OK.
    ''' </summary>
    Private Sub BtnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPost.Click
        'Post data into a/p
        If DbGInAdj.Bookmark < 0 Then
            Exit Sub
        End If

        If TxtVendor.Text.ToString.Trim.Length <= 0 Or _
           TxtInvoiceNum.Text.ToString.Trim.Length <= 0 Or _
           C1CApCode.Text.ToString.Trim.Length <= 0 Then
            Exit Sub
        End If

        ' The access check comes before any dialog opens, so a user without write access sees
        ' nothing happen.
        If SysFunc.ScrAccess(SysVar.AP_MAINTENANCE, "W") = False Then
            Exit Sub
        End If

        'Set properties Of Invoice before Hold
        Dim f As PayableHold
        f = New PayableHold(TxtVendor.Text.ToString.Trim, TxtInvoiceNum.Text.ToString.Trim)
        ' The hold dialog is disposed after the If block, whether or not the user confirmed.
        Dim loadReturn As DialogResult = f.ShowDialog(Me)
        If loadReturn = Windows.Forms.DialogResult.OK Then
            'Ask if you want to transfer In Parts Item to WO
            Dim nTransferAns As Integer = MsgBox("Transfer Parts Items received to a Open Work Order?", MsgBoxStyle.YesNo, "Move Parts Items Received to Open Work Order")
            If nTransferAns = MsgBoxResult.Yes Then
                'Open TransWO Form and filter by PayableInvoice
                Dim fPar As PTransWO
                fPar = New PTransWO(TxtVendor.Text.ToString.Trim, TxtInvoiceNum.Text.ToString.Trim)
                fPar.ShowDialog(Me)
                fPar.Dispose()
            End If
            'Resume work on other P.Payable by opening next record in dbgrid, or clear form
            OpenDatabases()
            ' The invoice number is blanked before the totals are recomputed, so the form is left
            ' ready for another invoice.
            TxtInvoiceNum.Text = ""
            TotalPayableInvoice()
        End If
        f.Dispose()

    End Sub

    ''' <summary>
    ''' Saves the current received line and then applies it to stock. A new line gets a fresh ADJID;
    ''' an edited line is found by nAdjId and must be lockable. After the write, nLastId holds the
    ''' saved id for reselecting the row in the grid.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' lAddErr is cleared and set by TxtPartNo_Validating when the part code is blank or not in
        ' inventory, so a bad part code blocks the save here.
        If lAddErr Then
            MsgBox("Error in Part Code Entered.  Please Re-Enter Part Code", MsgBoxStyle.Critical, "Add Part Code Received Record")
            Exit Sub
        End If

        'Proceed to save the record. Set Filters to make sure we have the correct record.
        If C1NQty.Value = 0 And C1NCoreQty.Value = 0 Then
            ' Only both quantities being zero is rejected. A core-only line such as Qty 0 with
            ' CoreQty 2 passes.
            MsgBox("Error in Quantity. Quantity Required for Part or Core", MsgBoxStyle.Critical, "Add Parts Received Record")
            Exit Sub
        End If

        'Save the Adjustment Record
        Dim nLastId As Int64 = nAdjId
        ' The line's part record is locked before anything is written, so a part that another user
        ' holds leaves the line and the stock as they were.
        Dim sLockPart As String = FillInSpace(TxtPartNo.Text.ToString, 20)
        If lNewInAdj Then
            ' With AndAlso, a part that isn't found skips the lock and the save goes on; only a
            ' failed lock on a found part stops it.
            If TINVENTORYTable.Find("PARTNO:" + PrepareStr(sLockPart.ToString), "PARTS_PARTNO", False, False) AndAlso LockRecord(TINVENTORYTable, "Parts Inventory Record") = False Then
                Exit Sub
            End If
            ' The id is taken before Insert so it can be written at once, and nAdjId is updated so
            ' the COREADJ row below links to this line.
            nLastId = ReturnNextInt64Id("INADJ", "ADJID")
            TADJUSTTable.Insert()
            TADJUSTTable.PutInt64("AdjId", nLastId)
            nAdjId = nLastId
        Else
            ' Editing needs the existing row found by its id and then locked; both failures show
            ' the same message and leave everything unchanged.
            If TADJUSTTable.Find("ADJID:" + nAdjId.ToString, "INADJ_ADJID", False, False) = False Then
                MsgBox("Part Received Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Part Item Received Record")
                Exit Sub
            End If
            If LockRecord(TADJUSTTable, "Parts Inventory Item Received") = False Then
                MsgBox("Part Received Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Part Item Received Record")
                Exit Sub
            End If
            If TINVENTORYTable.Find("PARTNO:" + PrepareStr(sLockPart.ToString), "PARTS_PARTNO", False, False) AndAlso LockRecord(TINVENTORYTable, "Parts Inventory Record") = False Then
                ' If the part can't be locked, the adjustment lock taken just above is released so
                ' the row isn't left held.
                TADJUSTTable.Unlock(TADJUSTTable.CurrentRow.RowId)
                Exit Sub
            End If
            'Before posting, update Sold By user record
            UpdatePartsTableRec(nAdjId)
        End If
        ' These writes apply equally to a freshly inserted row and to the found existing row; Post
        ' below commits them together.
        TADJUSTTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
        TADJUSTTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
        TADJUSTTable.PutDouble("Price", C1NPrice.Value)
        TADJUSTTable.PutInt64("PoNum", C1NPoNum.Value)
        TADJUSTTable.PutString("Notes", TxtNotes.Text.ToString)
        TADJUSTTable.PutString("Type", "IN")
        TADJUSTTable.PutString("PayableInvoice", TxtInvoiceNum.Text.ToString.Trim)
        ' Each save, including an edit, stores the line as not yet posted to payables.
        TADJUSTTable.PutBoolean("PayablePosted", False)
        TADJUSTTable.PutBoolean("PayInvBlank", False)
        TADJUSTTable.PutInt64("Qty", C1NQty.Value)
        TADJUSTTable.PutDouble("Cost", C1NCost.Value)
        TADJUSTTable.PutInt64("CoreQty", C1NCoreQty.Value)
        TADJUSTTable.PutDouble("CoreCost", C1NCoreCost.Value)

        TADJUSTTable.PutInt64("PoDetId", nPoDetId)
        TADJUSTTable.PutDouble("Amount", C1NAmount.Value)
        TADJUSTTable.PutDouble("Levy", C1NLevy.Value)
        TADJUSTTable.PutDouble("Discount", C1NDisCount.Value)
        TADJUSTTable.PutDouble("SubTot", C1NSubTot.Value)
        TADJUSTTable.PutDouble("Freight", C1NFreight.Value)
        TADJUSTTable.PutDouble("Total", C1NTotal.Value)
        TADJUSTTable.PutDouble("Gst", C1NGST.Value)
        TADJUSTTable.PutDouble("Pst", C1NPst.Value)
        TADJUSTTable.PutDouble("OtherAmt", C1NOtherAmt.Value)
        TADJUSTTable.PutDouble("TotalCore", C1NTotalCore.Value)
        TADJUSTTable.PutDouble("TotalPart", C1NTotalPart.Value)

        TADJUSTTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TADJUSTTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        TADJUSTTable.PutBoolean("CalcTax", ChkCalcTax.Checked)
        TADJUSTTable.PutString("ApCode", C1CApCode.Text.ToString)

        ' An empty date picker stores a null receive date rather than a default.
        If Not C1DDateRec.ValueIsDbNull Then
            TADJUSTTable.PutDateTime("DateRec", C1DDateRec.Value)
        Else
            TADJUSTTable.PutNull("DateRec")
        End If
        TADJUSTTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TADJUSTTable.PutDateTime("ChgDate", Now())
        TADJUSTTable.Post()
        ' Releases the lock from LockRecord when editing, or the row lock from Insert when adding.
        TADJUSTTable.Unlock(TADJUSTTable.CurrentRow.RowId)

        'Update ADJ Qty and InsertADJTable record--POST record first before updating PARTS
        SysVar.iRetVal = nLastId.ToString

        'Update Inventory Record add Qty received and update price and cost and open/create record in ADJ file
        Dim sTemp As String = TxtPartNo.Text.ToString.Trim

        ' Part keys are matched padded to 20 characters, the same form as sLockPart used for the
        ' lock above.
        If sTemp.ToString.Length < 20 Then
            sTemp = FillInSpace(sTemp.ToString, 20)
        End If

        ' Its record was locked before the adjustment row was written. If the part isn't found,
        ' the adjustment row above stays posted but no quantity is added to inventory.
        If TINVENTORYTable.Find("PARTNO:" + PrepareStr(sTemp.ToString), "PARTS_PARTNO", False, False) Then
            ' If this lock fails, neither the inventory quantities nor the core stock change,
            ' though the adjustment row is already posted.
            If LockRecord(TINVENTORYTable, "Parts Inventory Record") Then
                Dim PrevCost As Double = C1NPrice.Value
                Dim CurCost As Double = C1NCost.Value
                Dim nQty As Int64 = C1NQty.Value
                Dim nQtyIn As Int64
                ' QtyIn accumulates everything ever received, while Qty is stock on hand:
                ' receiving 5 with Qty 12 and QtyIn 40 gives Qty 17 and QtyIn 45.
                nQtyIn = nQty + GetInt64Data(TINVENTORYTable, "QtyIn")
                nQty = nQty + GetInt64Data(TINVENTORYTable, "Qty")
                TINVENTORYTable.PutInt64("Qty", nQty)
                TINVENTORYTable.PutInt64("QtyIn", nQtyIn)
                ' Called before Post so its price and cost changes are committed by the same Post
                ' as the quantities.
                UpdatePartsInPrice()

                'Check/update VENDOR of PartsFile Record if not filled in from record
                If TxtVendor.Text.ToString.Trim.Length > 0 And GetStrData(TINVENTORYTable, "Vendor").ToString.Trim.Length = 0 Then
                    TINVENTORYTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
                End If

                'Open Core File and Add Qty Received. Add new record if none exists for Part Number and Vendor
                If GetBooleanData(TINVENTORYTable, "COREPART") And Not C1NCoreQty.Value = 0 Then
                    nQty = C1NCoreQty.Value
                    nQtyIn = nQty + GetInt64Data(TINVENTORYTable, "CoreQtyIn")
                    nQty = nQty + GetInt64Data(TINVENTORYTable, "CoreQty")
                    TINVENTORYTable.PutInt64("CoreQty", nQty)
                    TINVENTORYTable.PutInt64("CoreQtyIn", nQtyIn)
                    'Check if Unit Price changed and Table value of Unit Price was lower then actual

                    If GetDoubleData(TINVENTORYTable, "COREPRICE") < C1NCoreCost.Value Then
                        TINVENTORYTable.PutDouble("CorePrice", C1NCoreCost.Value)
                    End If

                    Dim tCore As IVistaDBTable
                    ' COREADJ is opened for this one insert and then closed and disposed after its
                    ' row is posted.
                    tCore = OpenOneFile("COREADJ")
                    Dim nCoreId As Int64 = ReturnNextInt64Id("COREADJ", "COREADJID")

                    tCore.Insert()
                    tCore.PutInt64("CoreAdjId", nCoreId)
                    tCore.PutInt64("AdjId", nAdjId)
                    tCore.PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
                    tCore.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
                    tCore.PutString("PayableInvoice", TxtInvoiceNum.Text.ToString.Trim.ToUpper)
                    tCore.PutString("Notes", TxtNotes.Text.ToString)
                    tCore.PutInt64("Qty", C1NCoreQty.Value)
                    tCore.PutInt64("QtyOut", 0)
                    tCore.PutInt64("QtyIn", C1NCoreQty.Value)
                    tCore.PutDouble("Cost", C1NCoreCost.Value)
                    Dim BalQty As Int64 = C1NCoreQty.Value
                    ' Total cost is quantity times core cost rounded to cents, for example 3 ×
                    ' 12.50 = 37.50.
                    tCore.PutDouble("TotalCost", Math.Round(BalQty * C1NCoreCost.Value, 2))

                    ' Zero can't reach here because of the check above, so a positive quantity is
                    ' an open record and a negative one is stored as complete.
                    If C1NCoreQty.Value > 0 Then
                        tCore.PutBoolean("Complete", False)
                    Else
                        tCore.PutBoolean("Complete", True)
                    End If

                    ' Unlike DateRec on the adjustment row, which is stored null, a missing date
                    ' falls back to today here.
                    If Not C1DDateRec.ValueIsDbNull Then
                        tCore.PutDateTime("AdjDate", C1DDateRec.Value)
                    Else
                        tCore.PutDateTime("AdjDate", Now.Date)
                    End If
                    tCore.PutString("UserId", SysVar.iUserId.ToString.Trim)
                    tCore.PutDateTime("ChgDate", Now())
                    tCore.Post()
                    tCore.Unlock(tCore.CurrentRow.RowId)
                    tCore.Close()
                    tCore.Dispose()
                End If

                ' One Post commits quantities, prices, vendor and core totals for the part
                ' together.
                TINVENTORYTable.Post()
                TINVENTORYTable.Unlock(TINVENTORYTable.CurrentRow.RowId)
            End If
        End If

        ' PO status is updated even when the inventory part wasn't found or locked.
        If C1NPoNum.Value > 0 Then CheckUpDatePoNum()

        BtnSet(False)
        ' The new-record flag is captured before it is reset, because the "add another" prompt
        ' below depends on it.
        Dim lNewRecord As Boolean = lNewInAdj
        lNewInAdj = False
        OpenDatabases()
        TotalPayableInvoice()
        ' Reselects the saved line after the reload; nLastId is the new id or the edited one.
        HighlightRec(nLastId)

        'Ask if you want to continue to add other Items under same Payable
        If lNewRecord Then
            Dim nTransferAns As Integer = MsgBox("Add Another Parts Inventory Item from current Payable Invoice?", MsgBoxStyle.YesNo, "Add Another Parts Payable Invoice Item")
            If nTransferAns = MsgBoxResult.Yes Then
                ' Answering Yes starts another new line with the same vendor and invoice still on
                ' the form.
                BtnAdd_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recomputes part prices from the new cost and leaves them on the locked inventory row;
    ''' TINVENTORYTable must already be positioned on the part. A zero form price or cost falls back
    ''' to the stored value. Tier prices keep their ratio to the old cost.
    ''' </summary>
    Private Sub UpdatePartsInPrice()
        'Assume LockRecord was done on parts records since Set Filter was done on parts File inside Function
        'Update Parts file price and cost if different then existing
        Dim nTotalDiscount As Double
        ' A zero form cost becomes the stored cost below, so the tier ratios give back unchanged
        ' tier prices.
        Dim NewCost As Double = C1NCost.Value
        Dim NewPrice As Double = C1NPrice.Value

        'Get All New Prices
        If NewPrice = 0 Then NewPrice = GetDoubleData(TINVENTORYTable, "Price")
        ' Tier prices are read from the stored row; a tier stored as zero stays zero.
        Dim NewPrice2 As Double = GetDoubleData(TINVENTORYTable, "Price2")
        Dim NewPrice3 As Double = GetDoubleData(TINVENTORYTable, "Price3")
        Dim NewFleetPrice As Double = GetDoubleData(TINVENTORYTable, "FleetPrice")
        Dim PrevCost As Double = GetDoubleData(TINVENTORYTable, "Cost")
        If NewCost = 0 Then NewCost = PrevCost

        'Changing price increments--Figure out Discount first and than recalculate
        If PrevCost > 0 Then 'Costs can change and when changed goes through here--Set Increment price
            ' The PrevCost > 0 test above avoids a division by zero; with no stored cost the tiers
            ' are written back as stored. Example: PrevCost 10, Price2 15, NewCost 12 gives ratio
            ' 1.5 and a new Price2 of 18.00.
            If NewPrice2 > 0 Then
                nTotalDiscount = NewPrice2 / PrevCost
                NewPrice2 = NewCost * nTotalDiscount
                NewPrice2 = Math.Round(NewPrice2, 2)
            End If
            If NewPrice3 > 0 Then
                nTotalDiscount = NewPrice3 / PrevCost
                NewPrice3 = NewCost * nTotalDiscount
                NewPrice3 = Math.Round(NewPrice3, 2)
            End If
            If NewFleetPrice > 0 Then
                nTotalDiscount = NewFleetPrice / PrevCost
                NewFleetPrice = NewCost * nTotalDiscount
                NewFleetPrice = Math.Round(NewFleetPrice, 2)
            End If
        End If

        'Update Parts file price and cost if changed
        If C1NPrice.Value > 0 Then
            ' The guard tests the form price, not NewPrice, so with a zero form price nothing is
            ' written, not even a changed cost.
            TINVENTORYTable.PutDouble("Price", NewPrice)
            ' For one specific licence code the tier prices are left as stored, while Price and
            ' Cost are still written. The comparison is case-insensitive because of Option Compare
            ' Text.
            If Not SysVar.iLicCode.ToString.Trim = "W433FT65HK761252" Then
                TINVENTORYTable.PutDouble("Price2", NewPrice2)
                TINVENTORYTable.PutDouble("Price3", NewPrice3)
                TINVENTORYTable.PutDouble("FleetPrice", NewFleetPrice)
            End If
            TINVENTORYTable.PutDouble("Cost", NewCost)
        End If

    End Sub

    Private Sub CheckUpDatePoNum()
        'Assume Set Filter for Part Detail file was done for Po no, Vendor and Partno right before calling this procedure
        Dim nPoNum As Int64 = C1NPoNum.Value
        ' Repeats the caller's check and passes nPoDetId, which C1NPoNum_Validating set when the
        ' PO line was found.
        If nPoNum > 0 Then
            UpdatePOCompleteStatus(nPoNum, nPoDetId)
        End If
    End Sub

    ''' <summary>
    ''' Grid column 8 holds the adjustment id. Val turns a non-numeric cell into 0, and the record
    ''' is reloaded for the row that is current after filtering.
    ''' </summary>
    Private Sub DbGInAdj_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGInAdj.AfterFilter
        If DbGInAdj.Bookmark < 0 Then
            nAdjId = 0
            LoadInAdjRec()
        Else
            nAdjId = Val(DbGInAdj(DbGInAdj.Bookmark, 8))
            LoadInAdjRec()
        End If
    End Sub

    ''' <summary>
    ''' Same as after filtering: sorting can change which row is current, so the id and form are
    ''' refreshed.
    ''' </summary>
    Private Sub DbGInAdj_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGInAdj.AfterSort
        If DbGInAdj.Bookmark < 0 Then
            nAdjId = 0
            LoadInAdjRec()
        Else
            nAdjId = Val(DbGInAdj(DbGInAdj.Bookmark, 8))
            LoadInAdjRec()
        End If
    End Sub

    ''' <summary>
    ''' The form closes only when the preceding mouse-up landed on the data area, so double-clicks
    ''' on headers or scroll bars are ignored. The flag is reset each time.
    ''' </summary>
    Private Sub DbGInAdj_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGInAdj.DoubleClick
        If lDClick Then
            BtnExit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGInAdj_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGInAdj.MouseUp
        ' Records where the last mouse-up hit, for the double-click handler.
        If DbGInAdj.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGInAdj_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGInAdj.RowColChange
        Dim LastRow As Integer = e.LastRow

        ' Moves within the same row, such as a column change, don't reload; only a new row or no
        ' row does.
        If DbGInAdj.Bookmark < 0 Then
            nAdjId = 0
            LoadInAdjRec()
        ElseIf DbGInAdj.Row <> LastRow Then
            nAdjId = Val(DbGInAdj(DbGInAdj.Bookmark, 8))
            LoadInAdjRec()
        End If

    End Sub

    ''' <summary>
    ''' The search wraps with Mod rowCount. It starts after the current row and checks the current
    ''' row last. If the id isn't found, the row is left where it was.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Int64)
        Dim rowCount As Integer = DbGInAdj.Splits(0).Rows.Count
        If rowCount <= 0 Then Exit Sub
        Dim start, iRow As Integer
        start = DbGInAdj.Row
        ' With 5 rows and the current row 3, rows 4, 0, 1 and 2 are compared; if none match, the
        ' loop ends at 3.
        iRow = (start + 1) Mod rowCount
        While iRow <> start
            If CLng(Val(DbGInAdj(iRow, 8))) = nCode Then Exit While
            iRow = (iRow + 1) Mod rowCount
        End While
        DbGInAdj.Row = iRow

    End Sub

    ''' <summary>
    ''' Rejects an invoice number already in payables for this vendor by clearing it. Focus isn't
    ''' held, since Cancel is never set.
    ''' </summary>
    Private Sub TxtInvoiceNum_Validating(ByVal sender As Object, ByVal e1 As System.ComponentModel.CancelEventArgs) Handles TxtInvoiceNum.Validating
        Dim sVendorCode As String = TxtVendor.Text.ToString.Trim.ToUpper
        Dim sInvNum As String = TxtInvoiceNum.Text.ToString.Trim.ToUpper

        If sVendorCode.ToString.Length > 0 And sInvNum.ToString.Length > 0 Then

            sVendorCode = FillInSpace(sVendorCode.ToString, 20)
            sInvNum = FillInSpace(sInvNum.ToString, 20)

            ' Vendor and invoice are padded to 20 characters to match the stored key form.
            If CheckIPayableExists(sVendorCode.ToString, sInvNum.ToString, 0) Then
                MsgBox("Vendor Invoice Number Already on file in Payables!", MsgBoxStyle.Critical, "Vendor Invoice Number Validation")
                TxtInvoiceNum.Clear()
                Exit Sub
            End If

            ' Totals are recomputed and tables reloaded only for an invoice that passed the
            ' duplicate check.
            TotalPayableInvoice()

            OpenDatabases()
        End If
    End Sub

    Private Sub TxtPartNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub

    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If
    End Sub

    ''' <summary>
    ''' A part that isn't found sets lAddErr, clears the box and cancels validation, so focus stays.
    ''' A blank part sets lAddErr but doesn't cancel. BtnSave_Click then refuses to save either way.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e1 As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        'Validate that Part Code exists in Inventory
        Dim sPartNo As String = TxtPartNo.Text.ToString.Trim.ToUpper
        LblPart.ResetText()
        lAddErr = False

        If sPartNo.ToString.Length > 0 Then
            'Make sure Pad spaces to 20 chars
            If sPartNo.ToString.Length < 20 Then
                sPartNo = FillInSpace(sPartNo.ToString, 20)
            End If

            ' A successful Find leaves TINVENTORYTable on the part row, which the reads below
            ' depend on.
            If TINVENTORYTable.Find("PARTNO:" + PrepareStr(sPartNo.ToString), "PARTS_PARTNO", False, False) = False Then
                lAddErr = True
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.Critical, "Part Code Validation")
                TxtPartNo.Clear()
                e1.Cancel = True
                Exit Sub
            End If

            'Assign Price, Cost, CorePrice to form.textboxes
            If C1NPrice.Value = 0 Then
                ' Price, cost and core cost are filled only where the form still holds zero, so
                ' values typed or taken from a PO are kept.
                C1NPrice.Value = GetDoubleData(TINVENTORYTable, "Price")
            End If

            If C1NCost.Value = 0 Then
                C1NCost.Value = GetDoubleData(TINVENTORYTable, "Cost")
            End If

            If C1NCoreCost.Value = 0 Then
                C1NCoreCost.Value = GetDoubleData(TINVENTORYTable, "CorePrice")
            End If

            LblPart.Text = GetStrData(TINVENTORYTable, "Descript").ToString.Trim

            If TxtNotes.Text.ToString.Trim.Length = 0 Then
                ' Default notes join the part code and description with two spaces, for example
                ' "AB12  Filter".
                TxtNotes.Text = sPartNo.ToString.Trim + "  " + LblPart.Text.ToString.Trim
            End If

            If CLng(C1NPoNum.Value) = 0 Then
                Dim sVendor As String = TxtVendor.Text.ToString.Trim
                ' With no PO yet, one is looked up from the vendor and the padded part code.
                C1NPoNum.Value = ReturnPONUMByVendorPart(sVendor.ToString, sPartNo.ToString)
            End If

        Else
            MsgBox("Blank Part Code. Please Enter a Part Code for Item Received. Required!", MsgBoxStyle.Critical, "Part Code Validation")
            lAddErr = True
        End If
    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' Shows the vendor's name when the code is found. A code with no name is cleared after a
    ''' message, without holding focus.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e1 As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        'Validate that Vendor Code exists
        Dim sVendorCode As String = TxtVendor.Text.ToString.Trim.ToUpper
        Dim sReturnRec As String

        LblVendor.ResetText()
        If sVendorCode.ToString.Length > 0 Then
            sVendorCode = FillInSpace(sVendorCode.ToString, 20)
            sReturnRec = ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", sVendorCode.ToString, "NAME", "").ToString.Trim
            If sReturnRec.ToString.Trim.Length > 0 Then
                LblVendor.Text = sReturnRec.ToString.Trim
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
            End If
        End If
    End Sub

    Private Sub C1NPoNum_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NPoNum.DoubleClick
        LookPoNum()
    End Sub

    Private Sub C1NPoNum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1NPoNum.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPoNum()
        End If
    End Sub

    Private Sub C1NPoNum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPoNum.Validating
        'Check if P.O. has parts on order First
        'Function calls Set Filter to filter by PARTNO, VENDORCODE, PONUM
        Dim nPoNum As Int64 = C1NPoNum.Value
        Dim sVendorCode As String = TxtVendor.Text.ToString.Trim
        Dim sPartNo As String = TxtPartNo.Text.ToString.Trim

        If nPoNum > 0 Then
            sVendorCode = FillInSpace(sVendorCode.ToString, 20)
            sPartNo = FillInSpace(sPartNo.ToString, 20)

            ' The PO detail row must match PO number, padded vendor and padded part together on
            ' the PODET_PONUM index.
            If TPODETAILTable.Find("PONUM:" + nPoNum.ToString + ";VENDOR:" + PrepareStr(sVendorCode.ToString) + ";PARTNO:" + PrepareStr(sPartNo.ToString), "PODET_PONUM", False, False) = False Then
                MsgBox("P.O. Number with Part Number and Vendor Not on File!", MsgBoxStyle.Critical, "Purchase Order Number Validation")
                C1NPoNum.Value = 0
                TxtUserPoNum.Text = ""
                Exit Sub
            End If

            ' nPoDetId is taken from the found row even when the PO turns out to be fully received
            ' below.
            nPoDetId = GetInt64Data(TPODETAILTable, "PoDetId")
            'Retrieve Qty of Part still available only on a new transaction
            'When loading for update it can over write this value to 0!!!
            nPoQty = GetInt64Data(TPODETAILTable, "QtyOut")

            ' QtyOut is treated as the quantity still outstanding; zero or less closes the PO on
            ' the form, and the user PO number below is then skipped.
            If nPoQty <= 0 Then
                MsgBox("P.O. Number received in full. P.O Closed!", MsgBoxStyle.Critical, "Purchase Order Number Validation")
                C1NPoNum.Value = 0
                TxtUserPoNum.Text = ""
            End If

            ' Only a new line takes its quantity and cost defaults from the PO line, so editing an
            ' existing line keeps its entered values.
            If lNewInAdj Then
                'Assign Default Qty available--But can be more or less and force user to enter it
                C1NQty.Value = nPoQty

                C1NCost.Value = GetDoubleData(TPODETAILTable, "Price")
            End If

            If C1NPoNum.Value > 0 Then
                TxtUserPoNum.Text = GetStrData(TPODETAILTable, "UserPoNum").ToString.Trim
            End If
        Else
            TxtUserPoNum.Text = ""
        End If
    End Sub

    Private Sub C1NQty_Validating(ByVal sender As Object, ByVal E1 As System.ComponentModel.CancelEventArgs) Handles C1NQty.Validating
        ' Over-receipt is checked only while nPoQty, from the last PO validation, is positive.
        ' Answering No caps the quantity at the ordered amount; Yes keeps it. Taxes are
        ' recalculated either way.
        If nPoQty > 0 Then
            If C1NQty.Value > nPoQty Then
                If MsgBox("Quantity received more then Quantity Ordered. Proceed?", MsgBoxStyle.YesNo, "Quantity Check") = MsgBoxResult.No Then
                    C1NQty.Value = nPoQty
                End If
            End If
        End If
        CalcTaxes()
    End Sub

    Private Sub DbGInAdj_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInAdj.FormatText

        ' Column 9 shows a 1-based row number, so row 0 displays "1".
        If e.ColIndex = 9 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
