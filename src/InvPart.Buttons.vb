' Runs the invoice part-detail screen, where the user adds, edits, deletes and saves part lines on
' an invoice. On load it sets the tooltips, resets the form-level flags, opens the tables and
' shows the grid's selected line through LoadInvPartRec. Add and Edit call BtnSet(True) to start
' entry, and Save and Cancel call BtnSet(False) to end it. Save writes the fields into
' SysVar.TInvPartTable, updates the part through UpdateParts, reposts totals, then creates,
' updates or removes the core-return row that shares the line's DetId. nDetId and lNewRec tell
' LoadInvPartRec which record to show, so both must be set before it is called.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.DDA

Partial Public Class InvPart
    Inherits System.Windows.Forms.Form

    ' New flags to control execution

    Private Sub InvPart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The core-return table is opened once here; BtnSave later finds, inserts, updates or
        ' deletes rows in it by DETID.
        TCoreAdjustTable = DBFOpen.OpenOneFile("COREADJ")

        ' lFirstTime stays True only while this handler runs and is cleared at its end.
        lFirstTime = True
        ToolTip.SetToolTip(C1NQty, "Part Quantity")
        ToolTip.SetToolTip(BtnAdd, "Add New Part Invoice Detail Record")
        ToolTip.SetToolTip(BtnLabour, "Open Invoice Labour Screen")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Invoice Detail Part Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Invoice Detail Part Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Invoice Detail Part Screen")
        ToolTip.SetToolTip(TxtDescript, "Enter Part Description")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code. Press F5 or Double Click to Browse Part Code Table")
        ToolTip.SetToolTip(C1NEach, "Enter each Part Price")
        ToolTip.SetToolTip(C1NPrice, "Total Price Calculated by Quantity x Each Part Price.")
        ToolTip.SetToolTip(C1NTotal, "Total including Taxes")
        ' Tax tooltips take their wording from the configured tax labels. The GST label is looked
        ' up for today's date, not the invoice date.
        ToolTip.SetToolTip(C1NPst, "Calculated " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NLevyEach, "Enter Environment Handling charges for each item")
        ToolTip.SetToolTip(C1NGST, "Calculated " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax1, "Calculated " & SysVar.iOtherTax1Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax2, "Calculated " & SysVar.iOtherTax2Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax3, "Calculated " & SysVar.iOtherTax3Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax4, "Calculated " & SysVar.iOtherTax4Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgGST, "Check to Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax1, "Check to Charge " & SysVar.iOtherTax1Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax2, "Check to Charge " & SysVar.iOtherTax2Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax3, "Check to Charge " & SysVar.iOtherTax3Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax4, "Check to Charge " & SysVar.iOtherTax4Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkWarrantyReplacement, "Check if this part is a Warranty replacement.")
        ToolTip.SetToolTip(TxtPartGroup, "Enter you own Parts grouping code or text to group Parts by on this work order.")
        ToolTip.SetToolTip(C1DWarrantyToDate, "Enter date when warranty on this part expires. If Warranty applies to this part.")
        ToolTip.SetToolTip(C1NCoreQty, "Part Core Quantity returned from customer")
        ToolTip.SetToolTip(C1NCost, "Cost per Core (Return price)")
        ToolTip.SetToolTip(C1DRetDate, "Date Part Core Quantity returned on from customer")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor to Return Part Core to. Press F5 or Double Click to browse Vendor List")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Invoice Detail Part Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        ' Every per-line flag and holder is reset so that nothing from an earlier use of the form
        ' carries into the first record shown.
        SysVar.iRetOpen = False
        lCorePart = False
        lCoreRet = False
        lColChg = False
        nDetId = 0
        cOldPartNo = ""
        nOldCoreQty = 0
        lDClick = False
        lNewRec = False
        nBillTot = 0
        lUserPst = False
        lFleetGST = False
        lFleet = False
        lFleetPST = False
        lIxsator = SysFunc.IsItIxsator

        ' Str puts a leading space before a positive number, so invoice 123 shows as " 123".
        LblInvoice.Text = Str(nInvoice)

        lColChg = False

        lDisplay = True ' Enable data display initially
        TxtPartGroup.CharacterCasing = CharacterCasing.Upper
        TxtPartNo.CharacterCasing = CharacterCasing.Upper

        ' The tax setup runs before lCalc is switched on and before any record is loaded further
        ' down.
        CheckPstStat()
        LoadTaxDefaultValues()

        lCalc = True

        ' The form starts in its non-editing button state; BtnSet(True) is used only when an add
        ' or edit begins.
        BtnSet(False)
        ' Option Compare Text makes this comparison case-insensitive, so "view" also matches.
        If cMode.ToString() = "VIEW" Then
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False

            ' With Add, Edit and Delete hidden, the two remaining buttons are spread across the
            ' form. For a width of 900, QBtnPos is 300, so Labour sits at 255 and Exit at 555.
            Dim QBtnPos As Double = (Me.Size.Width / 3)
            BtnLabour.Left = QBtnPos - 45
            BtnExit.Left = (QBtnPos * 2) - 45
        End If

        ' The tables must be opened before the grid is read, because the row count and bookmark
        ' below depend on them.
        OpenDatabases()

        ' An empty grid loads with DetId 0. Otherwise column 4 of the bookmarked row supplies the
        ' DetId; Delete and Edit read the same column.
        If DbGInvPart.RowCount <= 0 Then
            nDetId = 0
            LoadInvPartRec()
        Else
            nDetId = Val(DbGInvPart(DbGInvPart.Bookmark, 4).ToString)
            LoadInvPartRec()
        End If

        ' Only the button wording changes for US settings; the behaviour stays the same.
        If SysFunc.RetIsItUS = True Then
            BtnLabour.Text = "To &Labor"
            ToolTip.SetToolTip(BtnLabour, "Open Invoice Labor Screen")
        End If

        ' The totals window is opened modelessly, and only when the invoice can be edited.
        If cMode.ToString <> "VIEW" Then
            fInvTot = New InvTot(nInvoice)
            fInvTot.Show()
        End If

        C1SpellCheck.SetActiveSpellChecking(TxtDescript, True)

        lFirstTime = False
        Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' Add is refused in VIEW mode or without write access to invoice maintenance.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If cMode.ToString() = "VIEW" Then
            Exit Sub
        End If
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub

        ' The bill total and user-PST flag are cleared before LoadInvPartRec runs with lNewRec
        ' set, so the new entry does not inherit them from the previous line.
        BtnSet(True)
        nBillTot = 0
        lUserPst = False
        lNewRec = True
        LoadInvPartRec()
        C1NQty.Focus()
    End Sub

    ''' <summary>
    ''' lNewRec is cleared before reloading, so LoadInvPartRec shows the stored record for nDetId
    ''' rather than a new entry.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        lNewRec = False
        LoadInvPartRec()
        BtnSet(False)
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim cPartNo As String
        Dim nQty As Double
        Dim nDelDetId As Long

        If cMode.ToString() = "VIEW" Then
            Exit Sub
        End If
        lNewRec = False
        ' With no selected grid row there is nothing to delete.
        If DbGInvPart.Bookmark < 0 Then Exit Sub
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub

        Dim X As MsgBoxResult = MsgBox("Delete Invoice Part Detail Record Selected?", MsgBoxStyle.YesNo, "Delete Invoice Part Detail Record")
        If X = MsgBoxResult.Yes Then
            ' Part number, quantity and DetId are read from grid columns 0, 2 and 4 before the
            ' rows are removed, because the grid changes afterwards.
            cPartNo = DbGInvPart(DbGInvPart.Bookmark, 0).ToString.Trim
            nQty = Val(DbGInvPart(DbGInvPart.Bookmark, 2))
            nDelDetId = Val(DbGInvPart(DbGInvPart.Bookmark, 4))

            ' Core-return rows linked to the line are deleted first, then the part line itself;
            ' both deletes match on the same DetId.
            DBFOpen.DeleteInt64RecordFromTable("COREADJ", "DETID", nDelDetId)
            DBFOpen.DeleteInt64RecordFromTable("INVPART", "DETID", nDelDetId)

            ' UpdateParts is called in MINUS mode with the deleted quantity, and then the invoice
            ' totals are reposted.
            UpdateParts(cPartNo, "MINUS", nQty)
            PostTots()

            ' After reopening, the selection moves to whatever row the grid now bookmarks, or to
            ' DetId 0 if none is left.
            OpenDatabases()
            If DbGInvPart.Bookmark < 0 Then
                nDetId = 0
                LoadInvPartRec()
            Else
                nDetId = Val(DbGInvPart(DbGInvPart.Bookmark, 4))
                LoadInvPartRec()
            End If
            MsgBox("Part Detail Record Deleted!", MsgBoxStyle.Critical, "Delete Invoice Part Detail Record")
        End If
        BtnSet(False)
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If cMode.ToString() = "VIEW" Then
            Exit Sub
        End If
        If DbGInvPart.Bookmark < 0 Then Exit Sub
        ' nDetId is taken from the grid before the access check, so it follows the selection even
        ' when editing is refused.
        nDetId = Val(DbGInvPart(DbGInvPart.Bookmark, 4))
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub
        lNewRec = False
        ' The bill total and user-PST flag are cleared before loading, the same as in Add.
        nBillTot = 0
        lUserPst = False
        LoadInvPartRec()
        BtnSet(True)
        C1NQty.Focus()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was shown with ShowDialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' The DetId and invoice date are copied at the start. Reopening the tables near the end
        ' can change nDetId, so it is restored from nSaveDetId.
        Dim nSaveDetId As Long = nDetId
        Dim dSaveInvoiceDate = dInvoiceDate

        ' A new line gets the next DetId and a fresh row with PSTAmt and WarrantyInvoice set to 0.
        ' An existing line must be found by DetId and then locked, or the save stops with a
        ' message.
        If lNewRec = True Then
            nSaveDetId = SysFunc.ReturnNextPartDetId()
            SysVar.TInvPartTable.Insert()
            SysVar.TInvPartTable.PutInt64("DetId", nSaveDetId)
            SysVar.TInvPartTable.PutDouble("PSTAmt", 0)
            SysVar.TInvPartTable.PutInt64("Invoice", nInvoice)
            SysVar.TInvPartTable.PutInt64("WarrantyInvoice", 0)
            nDetId = nSaveDetId
        Else
            If SysVar.TInvPartTable.Find("DETID:" & nDetId, "INVPART_DETID", False, False) = False Then
                MsgBox("Invoice Parts Detail Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Invoice Parts Detail Record")
                Exit Sub
            Else
                If DBFOpen.LockRecord(SysVar.TInvPartTable, "Invoice Parts Record") = False Then
                    MsgBox("Invoice Parts Detail record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Invoice Parts Detail Record")
                    Exit Sub
                End If
            End If
        End If
        ' The buttons leave edit state only after the row is ready. A failed find or lock returns
        ' early and leaves the form still editing.
        BtnSet(False)

        ' A part that is not a core part is saved with core quantity 0. This also sends the core
        ' step below down its removal branch.
        If lCorePart = False Then
            C1NCoreQty.Value = 0
        End If

        SysVar.TInvPartTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim)
        SysVar.TInvPartTable.PutString("Descript", TxtDescript.Text.ToString.Trim)

        SysVar.TInvPartTable.PutDouble("Each", C1NEach.Value)
        SysVar.TInvPartTable.PutInt64("Qty", C1NQty.Value)

        SysVar.TInvPartTable.PutDouble("Levy", C1NLevy.Value)
        SysVar.TInvPartTable.PutDouble("LevyEach", C1NLevyEach.Value)
        SysVar.TInvPartTable.PutInt64("CoreQty", C1NCoreQty.Value)

        SysVar.TInvPartTable.PutDouble("Price", C1NPrice.Value)
        SysVar.TInvPartTable.PutDouble("Total", C1NTotal.Value)
        SysVar.TInvPartTable.PutDouble("Gst", C1NGST.Value)
        SysVar.TInvPartTable.PutDouble("Pst", C1NPst.Value)
        SysVar.TInvPartTable.PutDouble("OtherTax1", C1NOtherTax1.Value)
        SysVar.TInvPartTable.PutDouble("OtherTax2", C1NOtherTax2.Value)
        SysVar.TInvPartTable.PutDouble("OtherTax3", C1NOtherTax3.Value)
        SysVar.TInvPartTable.PutDouble("OtherTax4", C1NOtherTax4.Value)
        SysVar.TInvPartTable.PutDouble("Cost", nCost)
        SysVar.TInvPartTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        SysVar.TInvPartTable.PutBoolean("ChgGst", ChkChgGST.Checked)
        SysVar.TInvPartTable.PutBoolean("ChgOtherTax1", ChkChgOtherTax1.Checked)
        SysVar.TInvPartTable.PutBoolean("ChgOtherTax2", ChkChgOtherTax2.Checked)
        SysVar.TInvPartTable.PutBoolean("ChgOtherTax3", ChkChgOtherTax3.Checked)
        SysVar.TInvPartTable.PutBoolean("ChgOtherTax4", ChkChgOtherTax4.Checked)

        SysVar.TInvPartTable.PutDateTime("InvDate", dSaveInvoiceDate.Date)
        ' PST and GST percentages are taken for the invoice date, so the stored rates match the
        ' invoice rather than today.
        SysVar.TInvPartTable.PutDouble("PstPer", SysFunc.GetPSTPercent(dInvoiceDate))
        SysVar.TInvPartTable.PutDouble("GstPer", SysFunc.GetGSTPercent(dInvoiceDate))
        SysVar.TInvPartTable.PutString("PartGroup", TxtPartGroup.Text.ToString.Trim)
        SysVar.TInvPartTable.PutBoolean("WarrantyReplacement", ChkWarrantyReplacement.Checked)

        ' An empty warranty date is not written, so an edited row keeps any date it already had.
        If C1DWarrantyToDate.ValueIsDbNull = False Then
            SysVar.TInvPartTable.PutDateTime("WarrantyToDate", CDate(C1DWarrantyToDate.Value))
        End If

        ' WarrantyCost carries the part cost only for warranty replacements and is 0 otherwise.
        If ChkWarrantyReplacement.Checked Then
            SysVar.TInvPartTable.PutDouble("WarrantyCost", nCost)
        Else
            SysVar.TInvPartTable.PutDouble("WarrantyCost", 0)
        End If

        '***** Access records *****
        SysVar.TInvPartTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        SysVar.TInvPartTable.PutDateTime("ChgDate", Now)
        '***** Access records *****


        SysVar.TInvPartTable.Post()
        ' The row lock is released right after posting, for both new and edited rows.
        SysVar.TInvPartTable.Unlock(SysVar.TInvPartTable.CurrentRow.RowId)

        ' The part is updated with the new quantity in UPDATE mode, and then the invoice totals
        ' are reposted.
        UpdateParts(TxtPartNo.Text.ToString(), "UPDATE", C1NQty.Value)
        PostTots()

        ' Core returns are kept at most one per line, keyed by DetId. A row already marked
        ' Complete is never changed or deleted from this screen.
        If C1NCoreQty.Value > 0 Then
            If TCoreAdjustTable.Find("DETID:" & nDetId, "COREADJ_DETID", False, False) = True Then
                ' Value exists, check if it has been "Adjusted".
                If DBFOpen.GetBooleanData(TCoreAdjustTable, "Complete") = False Then
                    If DBFOpen.LockRecord(TCoreAdjustTable, "Core Returns File") = True Then
                        TCoreAdjustTable.PutString("Vendor", TxtVendor.Text.ToString.Trim)
                        TCoreAdjustTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim)
                        TCoreAdjustTable.PutInt64("Qty", C1NCoreQty.Value)
                        TCoreAdjustTable.PutInt64("QtyIn", C1NCoreQty.Value)
                        TCoreAdjustTable.PutDouble("Cost", C1NCost.Value)
                        ' TotalCost is the core quantity times the core cost, rounded to 2
                        ' decimals; for example, 2 cores at 7.25 give 14.50.
                        TCoreAdjustTable.PutDouble("TotalCost", Math.Round(CLng(C1NCoreQty.Value) * C1NCost.Value, 2))
                        If C1DRetDate.ValueIsDbNull = False Then
                            TCoreAdjustTable.PutDateTime("AdjDate", CDate(C1DRetDate.Value))
                        End If
                        TCoreAdjustTable.Post()
                        TCoreAdjustTable.Unlock(TCoreAdjustTable.CurrentRow.RowId)
                    End If
                End If
            Else
                ' A new core row gets its own id, AdjId 0, QtyOut 0 and Complete False. It is
                ' linked to the line through DetId.
                Dim nCoreAdjId As Long = SysFunc.ReturnNextInt64Id("COREADJ", "COREADJID")
                TCoreAdjustTable.Insert()
                TCoreAdjustTable.PutInt64("CoreAdjId", nCoreAdjId)
                TCoreAdjustTable.PutInt64("AdjId", 0)
                TCoreAdjustTable.PutString("Vendor", TxtVendor.Text.ToString.Trim)
                TCoreAdjustTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim)
                TCoreAdjustTable.PutInt64("Qty", C1NCoreQty.Value)
                TCoreAdjustTable.PutBoolean("Complete", False)
                TCoreAdjustTable.PutInt64("DetId", nDetId)
                TCoreAdjustTable.PutInt64("QtyIn", C1NCoreQty.Value)
                TCoreAdjustTable.PutInt64("QtyOut", 0)
                TCoreAdjustTable.PutDouble("Cost", C1NCost.Value)
                Dim nUnit As Long = C1NCoreQty.Value
                TCoreAdjustTable.PutDouble("TotalCost", Math.Round(nUnit * C1NCost.Value, 2))
                If C1DRetDate.ValueIsDbNull = False Then
                    TCoreAdjustTable.PutDateTime("AdjDate", CDate(C1DRetDate.Value))
                End If

                '***** Access records *****
                TCoreAdjustTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                TCoreAdjustTable.PutDateTime("ChgDate", Now)
                '***** Access records *****

                TCoreAdjustTable.Post()
                TCoreAdjustTable.Unlock(TCoreAdjustTable.CurrentRow.RowId)
            End If
        Else ' this happens when a core would have been removed.
            ' A core quantity of 0 removes a linked core row that is still incomplete; a completed
            ' row stays.
            If TCoreAdjustTable.Find("DETID:" & nDetId, "COREADJ_DETID", False, False) = True Then
                ' Value exists, check if it has been "Adjusted".
                If DBFOpen.GetBooleanData(TCoreAdjustTable, "Complete") = False Then
                    If DBFOpen.LockRecord(TCoreAdjustTable, "Core Returns File") = True Then
                        TCoreAdjustTable.Delete()
                        TCoreAdjustTable.Post()
                        TCoreAdjustTable.Unlock(TCoreAdjustTable.CurrentRow.RowId)
                    End If
                End If
            End If
        End If


        ' The add/edit state is kept here because lNewRec is cleared while the tables reopen.
        ' Otherwise the reload would treat the saved line as a new entry.
        Dim lNewSave As Boolean = lNewRec

        ' Clear the display and disable data display
        lDisplay = False
        lNewRec = False
        OpenDatabases()

        ' Re-enable data display
        nDetId = nSaveDetId
        lDisplay = True

        ' The saved line is selected again in the grid by its DetId.
        HighlightRec(nSaveDetId)
        lNewRec = lNewSave

        ' After an add, focus goes to Add so the next line can be entered quickly; after an edit
        ' it goes to Edit.
        If lNewRec = True Then
            lNewRec = False
            BtnAdd.Focus()
        Else
            BtnEdit.Focus() 'Avoid spell checking here
        End If
        ' Re-enable flags
        lNewRec = False
        lDisplay = True

    End Sub

    ''' <summary>
    ''' Double-click and F5 both open the same part lookup.
    ''' </summary>
    Private Sub TxtPartNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub

    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            ' Marking the key as handled keeps F5 from being processed further once the lookup
            ' opens.
            e.Handled = True
            LookPartNo()
        End If
    End Sub


End Class
