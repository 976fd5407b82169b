' Handles the work order parts detail form's buttons and grid events: deleting, editing and saving
' part detail rows, and keeping the edit fields matched to the grid's selected row. Delete and
' save write to the WOPART and COREADJ tables, then call UpdateParts and PostTots, reload data
' with OpenDatabases and show the current record through LoadWOPartRec. Grid column 4 holds the
' detail id, which is copied into nDetId before each LoadWOPartRec call. The shared flags work
' together: lDisplay turns grid-driven reloads on or off, lNewRec separates an insert from an
' update, and lDClick records whether the last mouse-up was on the data area. Option Compare Text
' makes string comparisons such as the cMode checks case-insensitive.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports VistaDB.DDA
Imports System.Windows.Forms


Partial Public Class WOPart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the selected part detail only when the form is not in VIEW mode, a row is selected,
    ''' the user has write access and the user confirms.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim cPartNumber As String
        Dim nPartQty As Double
        Dim nDetailId As Long

        If cMode.ToString = "VIEW" Then
            Exit Sub
        End If
        lNewRec = False
        If DbGWOPart.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") = False Then
                Exit Sub
            End If
            If MsgBox("Delete Work Order Part Detail Record Selected?", vbYesNo, "Delete Work Order Part Detail Record") = vbYes Then
                ' Detail id (column 4), quantity (column 2) and part number (column 0) are read
                ' before any deletion, because OpenDatabases later reloads the grid and the
                ' current row may then hold a different record.
                nDetailId = CLng(Val(DbGWOPart(DbGWOPart.Bookmark, 4)))
                nPartQty = CDbl(Val(DbGWOPart(DbGWOPart.Bookmark, 2)))
                cPartNumber = DbGWOPart(DbGWOPart.Bookmark, 0).ToString.Trim

                ' The core adjustment row and the part detail row share the same DETID, so both
                ' are removed by that key.
                DeleteInt64RecordFromTable("COREADJ", "DETID", nDetailId)
                DeleteInt64RecordFromTable("WOPART", "DETID", nDetailId)

                ' UpdateParts receives the deleted quantity in "MINUS" mode, and PostTots then
                ' recomputes the totals without this line.
                UpdateParts(cPartNumber, "MINUS", nPartQty)
                PostTots()

                OpenDatabases()

                ' After the reload, an empty grid gives a negative bookmark, so nDetId 0 loads a
                ' blank record; otherwise the row now under the cursor is shown.
                If DbGWOPart.Bookmark < 0 Then
                    nDetId = 0
                    LoadWOPartRec()
                Else
                    nDetId = CLng(Val(DbGWOPart(DbGWOPart.Bookmark, 4)))

                    LoadWOPartRec()
                End If
                MsgBox("Part Detail Record Deleted!", vbCritical, "Delete Work Order Parts Detail Record")
            End If
            ' Runs whether the user answered Yes or No, but not when the access check exits early.
            BtnSet(False)
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected row for editing. It clears nBillTot and lUserPst, loads the record,
    ''' switches the buttons to edit state and puts the cursor on the quantity field.
    ''' </summary>
    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If cMode.ToString = "VIEW" Then
            Exit Sub
        End If
        If DbGWOPart.Bookmark >= 0 Then
            nDetId = CLng(Val(DbGWOPart(DbGWOPart.Bookmark, 4)))
            If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") = False Then
                Exit Sub
            End If
            lNewRec = False
            nBillTot = 0
            lUserPst = False
            LoadWOPartRec()
            BtnSet(True)
            C1NQty.Focus()
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Unlike BtnExit, sets the shared SysVar.iRetWOOpen flag before closing with OK.
    ''' </summary>
    Private Sub BtnLabour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLabour.Click
        SysVar.iRetWOOpen = True
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Writes the edit fields to a new or existing WOPART row, syncs the linked core return row,
    ''' then reloads the grid and reselects the saved row through nSaveDetId.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nSaveDetId As Long

        nSaveDetId = nDetId
        BtnSet(False)

        If lNewRec Then
            ' A new row gets the next detail id, a zero WarrantyInvoice and the current order
            ' number; nDetId is updated so the core adjustment below is keyed to the new id.
            nSaveDetId = SysFunc.ReturnNextPartDetId()
            SysVar.TWOPartTable.Insert()
            SysVar.TWOPartTable.PutInt64("DetId", nSaveDetId)
            SysVar.TWOPartTable.PutInt64("WarrantyInvoice", 0)
            SysVar.TWOPartTable.PutInt64("OrdernUm", nOrdNum)
            nDetId = nSaveDetId
        Else
            ' An edit needs both a successful lookup by DETID and a record lock; if either fails
            ' the save stops, with the buttons already reset by BtnSet(False).
            If SysVar.TWOPartTable.Find("DETID:" & nDetId, "WOPART_DETID", False, False) = False Then
                MsgBox("Work Order Parts Detail Record Locked by Another User.  Cannot Save record.", vbCritical, "Save Changes to Work Order Parts Detail Record")
                Exit Sub
            End If
            If DBFOpen.LockRecord(SysVar.TWOPartTable, "Work Order Parts Record") = False Then
                MsgBox("Work Order Parts Detail record Locked by Another User.  Cannot Save record.", vbCritical, "Save Changes to Work Order Parts Detail Record")
                Exit Sub
            End If
        End If
        ' A non-core part always has its core quantity forced to 0, which sends the save into the
        ' branch that deletes any pending COREADJ row.
        If lCorePart = False Then
            C1NCoreQty.Value = 0
        End If

        SysVar.TWOPartTable.PutString("PartNo", TxtPartNo.Text.ToString().Trim())
        SysVar.TWOPartTable.PutString("Descript", TxtDescript.Text.ToString().Trim())
        SysVar.TWOPartTable.PutDouble("Each", CDbl(C1NEach.Value))
        ' Quantity is stored as a whole number; CLng rounds half to even, so 2.5 becomes 2 and 3.5
        ' becomes 4.
        SysVar.TWOPartTable.PutInt64("Qty", CLng(C1NQty.Value))
        SysVar.TWOPartTable.PutDouble("Levy", CDbl(C1NLevy.Value))
        SysVar.TWOPartTable.PutDouble("LevyEach", CDbl(C1NLevyEach.Value))
        SysVar.TWOPartTable.PutDouble("Price", CDbl(C1NPrice.Value))
        SysVar.TWOPartTable.PutDouble("Total", CDbl(C1NTotal.Value))
        SysVar.TWOPartTable.PutDouble("Gst", CDbl(C1NGST.Value))
        SysVar.TWOPartTable.PutDouble("Pst", CDbl(C1NPst.Value))
        SysVar.TWOPartTable.PutDouble("OtherTax1", CDbl(C1NOtherTax1.Value))
        SysVar.TWOPartTable.PutDouble("OtherTax2", CDbl(C1NOtherTax2.Value))
        SysVar.TWOPartTable.PutDouble("OtherTax3", CDbl(C1NOtherTax3.Value))
        SysVar.TWOPartTable.PutDouble("OtherTax4", CDbl(C1NOtherTax4.Value))
        SysVar.TWOPartTable.PutDouble("Cost", nCost)
        SysVar.TWOPartTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        SysVar.TWOPartTable.PutBoolean("ChgGst", ChkChgGST.Checked)
        SysVar.TWOPartTable.PutBoolean("ChgOtherTax1", ChkChgOtherTax1.Checked)
        SysVar.TWOPartTable.PutBoolean("ChgOtherTax2", ChkChgOtherTax2.Checked)
        SysVar.TWOPartTable.PutBoolean("ChgOtherTax3", ChkChgOtherTax3.Checked)
        SysVar.TWOPartTable.PutBoolean("ChgOtherTax4", ChkChgOtherTax4.Checked)
        SysVar.TWOPartTable.PutDateTime("OrdDate", dOrdDate.Date)
        ' Tax percentages are looked up for the order date, not the save date.
        SysVar.TWOPartTable.PutDouble("PstPer", SysFunc.GetPSTPercent(dOrdDate))
        SysVar.TWOPartTable.PutDouble("GstPer", SysFunc.GetGSTPercent(dOrdDate))
        SysVar.TWOPartTable.PutString("UserId", SysVar.iUserId.ToString().Trim())
        SysVar.TWOPartTable.PutDateTime("ChgDate", Now())
        SysVar.TWOPartTable.PutString("PartGroup", TxtPartGroup.Text.ToString().Trim())
        SysVar.TWOPartTable.PutBoolean("WarrantyReplacement", ChkWarrantyReplacement.Checked)
        ' The warranty date is written only when the control has a value, so clearing it leaves
        ' the stored date unchanged.
        If C1DWarrantyToDate.ValueIsDbNull = False Then
            SysVar.TWOPartTable.PutDateTime("WarrantyToDate", CDate(C1DWarrantyToDate.Value))
        End If
        ' WarrantyCost carries the part cost only for warranty replacements and is 0 otherwise.
        If ChkWarrantyReplacement.Checked = True Then
            SysVar.TWOPartTable.PutDouble("WarrantyCost", nCost)
        Else
            SysVar.TWOPartTable.PutDouble("WarrantyCost", 0)
        End If
        SysVar.TWOPartTable.Post()
        SysVar.TWOPartTable.Unlock(SysVar.TWOPartTable.CurrentRow.RowId)

        ' UpdateParts is called in "UPDATE" mode with the saved quantity, then PostTots recomputes
        ' the totals.
        UpdateParts(TxtPartNo.Text.ToString, "UPDATE", C1NQty.Value())

        PostTots()


        'UPDATE COREADJ FILE IF NEEDED
        If C1NCoreQty.Value > 0 Then
            ' An existing core row is changed only when it is not marked Complete and can be
            ' locked; otherwise it is left as it is, with no message.
            If TCoreAdjustTable.Find("DETID:" & nDetId, "COREADJ_DETID", False, False) Then

                If GetBooleanData(TCoreAdjustTable, "Complete") = False Then
                    If LockRecord(TCoreAdjustTable, "Core Returns File") Then

                        TCoreAdjustTable.PutString("Vendor", TxtVendor.Text.ToString().Trim)
                        TCoreAdjustTable.PutString("PartNo", TxtPartNo.Text.ToString().Trim)
                        TCoreAdjustTable.PutInt64("Qty", C1NCoreQty.Value)
                        TCoreAdjustTable.PutInt64("QtyIn", C1NCoreQty.Value)
                        TCoreAdjustTable.PutDouble("Cost", C1NCost.Value)
                        ' TotalCost is quantity times unit cost rounded to 2 places, for example 3
                        ' cores at 12.50 give 37.50.
                        TCoreAdjustTable.PutDouble("TotalCost", Math.Round((CLng(C1NCoreQty.Value) * C1NCost.Value), 2))
                        If C1DRetDate.ValueIsDbNull = False Then TCoreAdjustTable.PutDateTime("AdjDate", C1DRetDate.Value)
                        TCoreAdjustTable.Post()
                        TCoreAdjustTable.Unlock(TCoreAdjustTable.CurrentRow.RowId)
                    End If
                End If
            Else
                ' A new core return row starts open: AdjId 0, QtyOut 0, Complete False, and linked
                ' to the part detail by DetId.
                Dim nCoreAdjId As Long = ReturnNextInt64Id("COREADJ", "COREADJID")

                TCoreAdjustTable.Insert()
                TCoreAdjustTable.PutInt64("CoreAdjId", nCoreAdjId)
                TCoreAdjustTable.PutInt64("AdjId", 0)
                TCoreAdjustTable.PutString("Vendor", TxtVendor.Text.ToString().Trim)
                TCoreAdjustTable.PutString("PartNo", TxtPartNo.Text.ToString().Trim)
                TCoreAdjustTable.PutInt64("Qty", C1NCoreQty.Value)
                TCoreAdjustTable.PutInt64("QtyOut", 0)
                TCoreAdjustTable.PutBoolean("Complete", False)
                TCoreAdjustTable.PutInt64("DetId", nDetId)
                TCoreAdjustTable.PutInt64("QtyIn", C1NCoreQty.Value)
                TCoreAdjustTable.PutDouble("Cost", C1NCost.Value)
                'set core adjust totalcost
                Dim CoreQty As Long = C1NCoreQty.Value
                TCoreAdjustTable.PutDouble("TotalCost", Math.Round((CoreQty * C1NCost.Value), 2))
                If C1DRetDate.ValueIsDbNull = False Then TCoreAdjustTable.PutDateTime("AdjDate", C1DRetDate.Value)
                TCoreAdjustTable.PutString("UserId", SysVar.iUserId.ToString().Trim())
                TCoreAdjustTable.PutDateTime("ChgDate", Now)
                TCoreAdjustTable.Post()
                TCoreAdjustTable.Unlock(TCoreAdjustTable.CurrentRow.RowId)
            End If
        Else
            ' With no core quantity, an open core row for this detail is deleted, but a completed
            ' one is kept.
            If TCoreAdjustTable.Find("DETID:" & nDetId, "COREADJ_DETID", False, False) Then
                If GetBooleanData(TCoreAdjustTable, "Complete") = False Then
                    If LockRecord(TCoreAdjustTable, "Core Returns File") Then
                        TCoreAdjustTable.Delete()
                        TCoreAdjustTable.Post()
                        TCoreAdjustTable.Unlock(TCoreAdjustTable.CurrentRow.RowId)
                    End If
                End If
            End If
        End If


        ' Clearing lDisplay stops the grid handlers from reloading records while OpenDatabases
        ' repopulates the grid. lNewRec is saved first so the focus choice below still knows
        ' whether this was an insert.
        Dim lNewStat As Boolean

        lNewStat = lNewRec
        lDisplay = False
        lNewRec = False

        OpenDatabases()
        nDetId = nSaveDetId
        lDisplay = True
        ' Moves the grid back to the saved row after the reload may have moved the selection.
        HighlightRec(nSaveDetId)
        lNewRec = lNewStat

        ' Focus goes to Add after an insert and to Edit after an update; both flags end in their
        ' idle state.
        If lNewRec Then
            lNewRec = False
            BtnAdd.Focus()
        Else
            BtnEdit.Focus()
        End If
        lNewRec = False
        lDisplay = True
    End Sub

    ''' <summary>
    ''' After filtering, and likewise after sorting below, the record under the new current row is
    ''' loaded, or a blank record if no row is left.
    ''' </summary>
    Private Sub DbgWOPart_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGWOPart.AfterFilter
        If lDisplay Then
            If DbGWOPart.Bookmark < 0 Then
                nDetId = 0
                LoadWOPartRec()
            Else
                nDetId = CLng(Val(DbGWOPart(DbGWOPart.Bookmark, 4)))
                LoadWOPartRec()
            End If
        End If
    End Sub

    Private Sub DbgWOPart_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGWOPart.AfterSort
        If lDisplay Then
            If DbGWOPart.Bookmark < 0 Then
                nDetId = 0
                LoadWOPartRec()
            Else
                nDetId = CLng(Val(DbGWOPart(DbGWOPart.Bookmark, 4)))
                LoadWOPartRec()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column moves and resizes only set lColChg to mark that the grid layout has changed.
    ''' </summary>
    Private Sub DbgWOPart_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGWOPart.ColMove
        lColChg = True
    End Sub

    Private Sub DbgWOPart_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGWOPart.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' Double-click closes the form only when the preceding mouse-up was on a data row; the flag is
    ''' then cleared so clicks on headers or blank space do nothing.
    ''' </summary>
    Private Sub DbgWOPart_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGWOPart.DoubleClick

        If lDClick Then
            BtnExit_Click(sender, e)
        End If
        lDClick = False

    End Sub

    ''' <summary>
    ''' Enter acts like the Edit button; marking it handled keeps the grid from also processing the
    ''' key.
    ''' </summary>
    Private Sub DbgWOPart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGWOPart.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbgWOPart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGWOPart.MouseUp
        If DbGWOPart.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Runs only after first load and while lDisplay is set. A column change within the same row
    ''' does not reload the record.
    ''' </summary>
    Private Sub DbgWOPart_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGWOPart.RowColChange
        If Not lFirstTime And lDisplay Then
            Dim nLastRow, nNewRow As Integer

            nLastRow = e.LastRow
            nNewRow = DbGWOPart.Row

            If DbGWOPart.Bookmark < 0 Then
                nDetId = 0
                LoadWOPartRec()
            Else
                If nNewRow <> nLastRow Then
                    nDetId = CLng(Val(DbGWOPart(DbGWOPart.Bookmark, 4)))
                    LoadWOPartRec()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches the grid in a circle for the row whose column 4 equals nCode, starting just after
    ''' the current row. For example, with 5 rows and the cursor on row 3, it checks rows 4, 0, 1, 2
    ''' and then stops on 3.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nRecCount, nCurRec, nTmp As Integer

        nRecCount = DbGWOPart.Splits(0).Rows.Count
        If nRecCount <= 0 Then Exit Sub
        nCurRec = DbGWOPart.Row

        nTmp = (nCurRec + 1) Mod nRecCount
        ' If no row matches, the loop ends on the current row and the selection does not move.
        While nTmp <> nCurRec
            If CLng(Val(DbGWOPart(nTmp, 4))) = nCode Then
                Exit While
            End If
            nTmp = (nTmp + 1) Mod nRecCount
        End While

        DbGWOPart.Row = nTmp
    End Sub

    ''' <summary>
    ''' Double-clicking the part number field opens the part lookup.
    ''' </summary>
    Private Sub TxtPartNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub

    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        ' F5 also opens the part lookup, and the key is marked handled.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If

    End Sub

End Class
