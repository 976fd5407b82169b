' Records parts received into inventory. The form either loads one INADJ row for editing or starts
' a blank one, then checks the part, vendor and purchase-order fields against the PARTS, VENDOR,
' PO and PODET tables as focus leaves each control. InAdj_Load opens the three tables kept in
' fields, LoadInAdjRec fills the controls, and InAdj_FormClosing closes them, so every handler in
' between relies on those open tables. The Validating handlers share nPoDetId, nPoQty and lAddErr
' with BtnSave_Click, which writes them into the row or refuses to save. For a new receipt, saving
' also raises the part's stock, reprices the part through UpdatePartsInPrice, may post a COREADJ
' row, and then updates the purchase order through CheckUpDatePoNum. Option Compare Text makes
' string comparisons in the file ignore case, including the license check in UpdatePartsInPrice.
Option Compare Text
Imports VistaDB.DDA
Public Class InAdj
    ''' <summary>
    ''' Part code passed in by the caller; for a single-part new receipt it is trimmed and brought
    ''' to 20 characters so it can build a PARTS_PARTNO key.
    ''' </summary>
    Dim cPartNo As String
    ''' <summary>
    ''' nAdjId is the INADJ row being edited, or the last one saved. nPoQty is the QtyOut of the
    ''' chosen PO line and caps the quantity check, with 0 meaning no check. nPoDetId is stored as
    ''' PoDetId and passed on to the PO update.
    ''' </summary>
    Dim nAdjId As Long, nPoQty As Long, nPoDetId As Long
    ''' <summary>
    ''' iNewInAdj chooses insert or edit on save. lAddErr is set by failed validations and blocks
    ''' BtnSave_Click. lMulti leaves the part field editable and offers to receive another item
    ''' after each save.
    ''' </summary>
    Dim iNewInAdj As Boolean, lAddErr As Boolean, lMulti As Boolean
    ''' <summary>
    ''' The table handles are opened in InAdj_Load and closed and disposed in InAdj_FormClosing;
    ''' every Find below moves one of these shared cursors.
    ''' </summary>
    Dim TADJUSTTable As IVistaDBTable
    Dim TINVENTORYTable As IVistaDBTable
    Dim TPODETAILTable As IVistaDBTable
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' cCode must not be Nothing, because ToString is called on it. lNew selects a blank receipt,
    ''' and nId is the ADJID to load when lNew is False.
    ''' </summary>
    Friend Sub New(ByVal cCode As String, ByVal nId As Long, ByVal lM As Boolean, ByVal lNew As Boolean)
        Me.New()
        'Add any initialization after the InitializeComponent() call.
        cPartNo = cCode.ToString
        iNewInAdj = lNew
        lMulti = lM
        nAdjId = nId
    End Sub
    ''' <summary>
    ''' Resets SysVar.iStrData to a single space before showing the dialog, so a stale value is
    ''' never read back. Val turns the returned text into the PO number, giving 0 when the text is
    ''' not numeric.
    ''' </summary>
    Private Sub LookPoNum()
        SysVar.iStrData = " "
        Dim frm As LookPo
        frm = New LookPo(TxtPartNo.Text.ToString(), TxtVendor.Text.ToString(), C1NPoNum.Value)
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
            C1NPoNum.Value = Val(SysVar.iStrData.ToString())
        End If
        frm.Dispose()

    End Sub
    ''' <summary>
    ''' Uses the same SysVar.iStrData handoff as LookPoNum; the vendor text changes only when the
    ''' dialog returns OK.
    ''' </summary>
    Private Sub LookVendor()
        Dim cAcctId As String
        SysVar.iStrData = " "
        Dim frm As LookVend
        frm = New LookVend(TxtVendor.Text.ToString())
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
            cAcctId = SysVar.iStrData.ToString()
            TxtVendor.Text = cAcctId
        End If
        frm.Dispose()

    End Sub
    ''' <summary>
    ''' Uses the same handoff for the part code; TxtPartNo_Validating checks the picked code when
    ''' focus leaves the box.
    ''' </summary>
    Private Sub LookPartNo()
        Dim cCode As String
        SysVar.iStrData = " "
        Dim frm As LookParts
        frm = New LookParts(TxtPartNo.Text.ToString())
        If (frm.ShowDialog = Windows.Forms.DialogResult.OK) Then
            cCode = SysVar.iStrData.ToString()
            TxtPartNo.Text = cCode
        End If
        frm.Dispose()

    End Sub
    ''' <summary>
    ''' Fills the controls from the constructor arguments. It runs once from InAdj_Load, after the
    ''' tables are open, and first clears the error flag, the description labels and the PO quantity
    ''' cap.
    ''' </summary>
    Private Sub LoadInAdjRec()
        lAddErr = False
        LblVendor.ResetText()
        LblPart.ResetText()
        nPoQty = 0
        If iNewInAdj = True Then
            TxtVendor.Clear()
            C1NPoNum.Value = 0
            TxtUserPoNum.Text = ""
            C1DDateRec.Value = Now.Date
            TxtNotes.Clear()
            TxtPartNo.Text = cPartNo.ToString.Trim
            C1NQty.Value = 0
            C1NPrice.Value = 0
            C1NCost.Value = 0
            C1NCoreQty.Value = 0
            C1NCoreCost.Value = 0
            ' In single-part mode the part is fixed, so its price, cost and description are looked
            ' up now. The core cost is filled only when the part is flagged COREPART.
            If lMulti = False Then
                TxtPartNo.Enabled = False
                cPartNo = cPartNo.ToString.Trim
                If cPartNo.ToString.Length < 20 Then
                    cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
                End If
                If TINVENTORYTable.Find("PARTNO:" + SysFunc.PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) = True Then
                    C1NPrice.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Price")
                    C1NCost.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Cost")
                    LblPart.Text = DBFOpen.GetStrData(TINVENTORYTable, "Descript").ToString.Trim
                    If DBFOpen.GetBooleanData(TINVENTORYTable, "COREPART") Then
                        C1NCoreCost.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "CorePrice")
                    End If
                End If
                ' Focus skips the disabled part box and goes to the vendor.
                TxtVendor.Focus()
            Else
                TxtPartNo.Focus()
            End If
            ' Returns so that a new receipt never reaches the ADJID lookup below.
            Return

        End If
        ' If no row has this ADJID, the controls keep their designer values and nPoDetId stays 0.
        If TADJUSTTable.Find("ADJID:" & nAdjId, "INADJ_ADJID", False, False) = True Then
            TxtPartNo.Text = DBFOpen.GetStrData(TADJUSTTable, "PartNo").ToString.Trim
            TxtVendor.Text = DBFOpen.GetStrData(TADJUSTTable, "Vendor").ToString.Trim
            ' A null DateRec clears the date control, so saving it unchanged writes null back.
            If TADJUSTTable.Get("DateRec").IsNull = True Then
                C1DDateRec.Clear()
            Else
                C1DDateRec.Value = TADJUSTTable.Get("DateRec").Value
            End If
            ' Keeps the PO line link, so an edit that does not touch the PO field saves the same
            ' PoDetId.
            nPoDetId = DBFOpen.GetInt64Data(TADJUSTTable, "PoDetId")
            C1NPrice.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Price")
            Dim nPoNum As Long = DBFOpen.GetInt64Data(TADJUSTTable, "PoNum")
            C1NPoNum.Value = nPoNum
            TxtNotes.Text = DBFOpen.GetStrData(TADJUSTTable, "Notes").ToString.Trim
            C1NQty.Value = DBFOpen.GetInt64Data(TADJUSTTable, "Qty")
            C1NCost.Value = DBFOpen.GetDoubleData(TADJUSTTable, "Cost")
            C1NCoreQty.Value = DBFOpen.GetInt64Data(TADJUSTTable, "CoreQty")
            C1NCoreCost.Value = DBFOpen.GetDoubleData(TADJUSTTable, "CoreCost")
            ' The in-house PO number is looked up on the PO table only when a system PO number is
            ' present.
            If nPoNum > 0 Then
                TxtUserPoNum.Text = DBFOpen.ReturnNameOrDecription64("PO", "PONUM", nPoNum, "USERPONUM", "").ToString.Trim
            End If
            ' The part and vendor codes are re-padded to 20 characters before the description
            ' lookups, matching the key form used by the other lookups in this file.
            Dim cPoc As String
            cPoc = DBFOpen.GetStrData(TADJUSTTable, "PartNo").ToString.Trim
            cPoc = SysFunc.FillInSpace(cPoc.ToString, 20)
            LblPart.Text = DBFOpen.ReturnNameOrDecription("PARTS", "PARTNO", cPoc.ToString, "DESCRIPT", "").ToString.Trim

            cPoc = DBFOpen.GetStrData(TADJUSTTable, "Vendor").ToString.Trim
            cPoc = SysFunc.FillInSpace(cPoc.ToString, 20)
            LblVendor.Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cPoc.ToString, "NAME", "").ToString.Trim

            ' On an edit the part cannot be changed; the stock update in BtnSave_Click runs only
            ' for new receipts.
            TxtPartNo.Enabled = False
            TxtVendor.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Resets the shared state and releases all three table handles when the form closes by any
    ''' path.
    ''' </summary>
    Private Sub InAdj_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        cPartNo = Nothing
        nAdjId = 0
        nPoQty = 0
        nPoDetId = 0
        iNewInAdj = False
        lAddErr = False
        lMulti = False
        TINVENTORYTable.Close()
        TPODETAILTable.Close()
        TADJUSTTable.Close()
        TINVENTORYTable.Dispose()
        TPODETAILTable.Dispose()
        TADJUSTTable.Dispose()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Turns Enter into Tab, so pressing Enter moves through the fields and fires each Validating
    ''' handler.
    ''' </summary>
    Private Sub InAdj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub InAdj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tables must be open before LoadInAdjRec runs, because it reads from them.
        TINVENTORYTable = DBFOpen.OpenOneFile("PARTS")
        TADJUSTTable = DBFOpen.OpenOneFile("INADJ")
        TPODETAILTable = DBFOpen.OpenOneFile("PODET")
        ToolTip.SetToolTip(TxtPartNo, "Enter a Part Code for Item Received. Press F5 or Double Click to Browse.")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor (Part Supplier) this part received (purchased) from. Press F5 or Double CLick to Browse")
        ToolTip.SetToolTip(C1NPoNum, "Enter System generated Purchase Order Number.  Press F5 or Double CLick to Browse Purchase Orders outstanding by Vendor and Part")
        ToolTip.SetToolTip(TxtUserPoNum, "Enter In-House Purchase Order Number.")
        ToolTip.SetToolTip(C1NPrice, "Enter Selling Price per unit")
        ToolTip.SetToolTip(C1DDateRec, "Enter Date Part Item Received")
        ToolTip.SetToolTip(C1NCost, "Enter Cost per unit")
        ToolTip.SetToolTip(C1NQty, "Enter Quantity received.")
        ToolTip.SetToolTip(C1NCoreCost, "Enter Core Cost per unit")
        ToolTip.SetToolTip(C1NCoreQty, "Enter Core Quantity received")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes or comments")
        ToolTip.SetToolTip(BtnSave, "Save Part Received Record")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Part Received Screen")
        ' Upper-casing typed codes keeps them in the same case as the values BtnSave_Click writes
        ' with ToUpper.
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        LoadInAdjRec()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Hands nAdjId back through SysVar.iRetVal. OK is returned whenever a row exists, including
    ''' one saved earlier in multi mode, so the caller can tell that something was written.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        SysVar.iRetVal = nAdjId.ToString
        If nAdjId > 0 Then
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            DialogResult = Windows.Forms.DialogResult.No
        End If

    End Sub
    ''' <summary>
    ''' Saving first inserts the INADJ row or locks the existing one, then writes every field and
    ''' posts it. A new receipt then updates the part stock and core records, and any save with a PO
    ''' number then updates the PO.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nId As Long = nAdjId

        ' lAddErr stays set until LoadInAdjRec or a successful TxtPartNo_Validating clears it, so
        ' a zero quantity blocks the save until then.
        If lAddErr = True Then
            MsgBox("Error in Part Code Entered.  Please Re-Enter Part Code", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Add Part Item Received reccord")
            Return
        End If
        If iNewInAdj = True Then
            ' The part record is locked before the receipt row is written, so a part that another
            ' user holds leaves nothing saved.
            Dim cLockPart As String = SysFunc.FillInSpace(TxtPartNo.Text.ToString, 20)
            If TINVENTORYTable.Find("PARTNO:" + SysFunc.PrepareStr(cLockPart.ToString), "PARTS_PARTNO", False, False) AndAlso DBFOpen.LockRecord(TINVENTORYTable, "Parts Inventory Record") = False Then
                Return
            End If
            ' The new ADJID is also kept in nAdjId, so the COREADJ row can link to it and
            ' BtnCancel_Click reports it.
            nId = SysFunc.ReturnNextInt64Id("INADJ", "ADJID")
            TADJUSTTable.Insert()
            TADJUSTTable.PutInt64("AdjId", nId)
            nAdjId = nId
        Else
            ' An edit needs the row to be found and locked; either failure ends the save before
            ' any field is written.
            If TADJUSTTable.Find("ADJID:" & nAdjId, "INADJ_ADJID", False, False) = False Then
                MsgBox("Part Received Record Locked by another.  Cannot Save record.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Save Changes to Part Received Record")
                Return
            End If
            If DBFOpen.LockRecord(TADJUSTTable, "Parts Inventory Item Received") = False Then
                MsgBox("Part Item Received Record Locked by another.  Cannot Save record.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Save Changes to Part Item Received Record")
                Return
            End If
        End If
        ' Codes are stored upper-cased and trimmed. Every save also resets the payable fields to
        ' unposted with a blank invoice, edits included.
        TADJUSTTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
        TADJUSTTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
        TADJUSTTable.PutDouble("Price", C1NPrice.Value)
        TADJUSTTable.PutInt64("PoNum", C1NPoNum.Value)
        TADJUSTTable.PutString("Notes", TxtNotes.Text.ToString)
        TADJUSTTable.PutString("Type", "IN")
        TADJUSTTable.PutString("PayableInvoice", " ")
        TADJUSTTable.PutBoolean("PayablePosted", False)
        TADJUSTTable.PutBoolean("PayInvBlank", True)
        TADJUSTTable.PutInt64("Qty", C1NQty.Value)
        TADJUSTTable.PutDouble("Cost", C1NCost.Value)
        TADJUSTTable.PutInt64("CoreQty", C1NCoreQty.Value)
        TADJUSTTable.PutDouble("CoreCost", C1NCoreCost.Value)
        TADJUSTTable.PutInt64("PoDetId", nPoDetId)
        If C1DDateRec.ValueIsDbNull = False Then
            TADJUSTTable.PutDateTime("DateRec", C1DDateRec.Value)
        Else
            TADJUSTTable.PutNull("DateRec")
        End If
        TADJUSTTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TADJUSTTable.PutDateTime("ChgDate", Now())
        ' Posting writes the row, and the row lock taken on insert or by LockRecord is then
        ' released.
        TADJUSTTable.Post()
        TADJUSTTable.Unlock(TADJUSTTable.CurrentRow.RowId)
        SysVar.iRetVal = nId.ToString
        ' Only new receipts change stock. If the part is not found here or cannot be locked, the
        ' receipt row is already posted but the part is left unchanged.
        If iNewInAdj = True Then
            Dim cPoc As String = TxtPartNo.Text.ToString.Trim
            If cPoc.ToString.Length < 20 Then
                cPoc = SysFunc.FillInSpace(cPoc.ToString, 20)
            End If
            If TINVENTORYTable.Find("PARTNO:" + SysFunc.PrepareStr(cPoc.ToString), "PARTS_PARTNO", False, False) Then
                If (DBFOpen.LockRecord(TINVENTORYTable, "Parts Inventory Record")) Then
                    Dim dPrice, dCost As Double
                    dPrice = C1NPrice.Value
                    dCost = C1NCost.Value
                    Dim iNew, iTot As Int64
                    iNew = C1NQty.Value
                    ' Both counters grow by the received quantity. For example, with Qty 10, QtyIn
                    ' 40 and 5 received, Qty becomes 15 and QtyIn becomes 45.
                    iTot = iNew + DBFOpen.GetInt64Data(TINVENTORYTable, "QtyIn")
                    iNew = iNew + DBFOpen.GetInt64Data(TINVENTORYTable, "Qty")
                    'Update Parts Inventory Table
                    TINVENTORYTable.PutInt64("Qty", iNew)
                    TINVENTORYTable.PutInt64("QtyIn", iTot)
                    'Add In Record to Qty In 
                    UpdatePartsInPrice()
                    ' The vendor is filled in on the part only when the part has none yet.
                    If TxtVendor.Text.ToString.Trim.Length > 0 And (DBFOpen.GetStrData(TINVENTORYTable, "Vendor").ToString.Trim.Length = 0) Then
                        TINVENTORYTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
                    End If
                    'Update Core Stock and Adj
                    If (DBFOpen.GetBooleanData(TINVENTORYTable, "COREPART") And Not (C1NCoreQty.Value = 0)) Then
                        iNew = C1NCoreQty.Value
                        iTot = iNew + DBFOpen.GetInt64Data(TINVENTORYTable, "CoreQtyIn")
                        iNew = iNew + DBFOpen.GetInt64Data(TINVENTORYTable, "CoreQty")
                        'Update Parts Inventory Table
                        TINVENTORYTable.PutInt64("CoreQty", iNew)
                        TINVENTORYTable.PutInt64("CoreQtyIn", iTot)
                        ' CorePrice is only ever raised: a lower entered core cost leaves the
                        ' stored one as it is.
                        If DBFOpen.GetDoubleData(TINVENTORYTable, "COREPRICE") < C1NCoreCost.Value Then
                            TINVENTORYTable.PutDouble("CorePrice", C1NCoreCost.Value)
                        End If
                        'Post a Core Adj Record.  Adjustment Type "IN"
                        Dim TCADJUSTTable As IVistaDBTable, nCId, nTCor As Long
                        TCADJUSTTable = DBFOpen.OpenOneFile("COREADJ")
                        nCId = SysFunc.ReturnNextInt64Id("COREADJ", "COREADJID")
                        TCADJUSTTable.Insert()
                        TCADJUSTTable.PutInt64("CoreAdjId", nCId)
                        TCADJUSTTable.PutInt64("AdjId", nAdjId)
                        TCADJUSTTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
                        TCADJUSTTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
                        TCADJUSTTable.PutString("Notes", TxtNotes.Text.ToString)
                        TCADJUSTTable.PutInt64("Qty", C1NCoreQty.Value)
                        TCADJUSTTable.PutInt64("QtyOut", 0)
                        TCADJUSTTable.PutInt64("QtyIn", C1NCoreQty.Value)
                        TCADJUSTTable.PutDouble("Cost", C1NCoreCost.Value)
                        nTCor = C1NCoreQty.Value
                        ' The total is the core quantity times the core cost, rounded to cents;
                        ' for example 4 × 2.333 = 9.332, stored as 9.33.
                        TCADJUSTTable.PutDouble("TotalCost", Math.Round(nTCor * C1NCoreCost.Value, 2))
                        ' A positive core quantity leaves the core adjustment open; a negative one
                        ' marks it complete. Zero never reaches this branch.
                        If C1NCoreQty.Value > 0 Then
                            TCADJUSTTable.PutBoolean("Complete", False)
                        Else
                            TCADJUSTTable.PutBoolean("Complete", True)
                        End If
                        ' A blank receipt date falls back to today, because AdjDate is always
                        ' given a date.
                        If C1DDateRec.ValueIsDbNull = False Then
                            TCADJUSTTable.PutDateTime("AdjDate", C1DDateRec.Value)
                        Else
                            TCADJUSTTable.PutDateTime("AdjDate", Now().Date)
                        End If
                        TCADJUSTTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                        TCADJUSTTable.PutDateTime("ChgDate", Now())
                        TCADJUSTTable.Post()
                        TCADJUSTTable.Unlock(TCADJUSTTable.CurrentRow.RowId)
                        TCADJUSTTable.Close()
                        TCADJUSTTable.Dispose()
                    End If
                    ' The part row is posted once, after the stock, price, vendor and core fields
                    ' have all been written, and then unlocked.
                    TINVENTORYTable.Post()
                    TINVENTORYTable.Unlock(TINVENTORYTable.CurrentRow.RowId)
                End If
            End If

        End If
        ' Runs for new receipts and edits alike, after the receipt row is posted.
        If C1NPoNum.Value > 0 Then
            CheckUpDatePoNum()
        End If
        ' Answering Yes keeps the form open with iNewInAdj still True, so the next save inserts
        ' another row. Only quantity, price and cost are cleared; vendor, PO, core fields,
        ' nPoDetId and nPoQty carry over unless they are validated again.
        If lMulti = True Then
            If (MsgBox("Add (Receive) Another Inventory Item Record?", MsgBoxStyle.YesNo, "Add Inventory Item Receive Record") = MsgBoxResult.Yes) Then
                C1NQty.Value = 0
                C1NPrice.Value = 0
                C1NCost.Value = 0
                TxtPartNo.Focus()
                Return
            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Sets the part's price and cost from the receipt. The three tier prices keep their ratio to
    ''' the old cost; for example, with old cost 10, Price2 15 and new cost 12, Price2 becomes 12 ×
    ''' 1.5 = 18.00.
    ''' </summary>
    Private Sub UpdatePartsInPrice()
        Dim dCost, dPrice, dCostPer As Double, dPrice2 As Double, dPrice3 As Double, dPrice4 As Double
        dCost = C1NCost.Value
        dPrice = C1NPrice.Value
        ' A zero entered price or cost means "keep the stored one". With both costs equal, every
        ' tier keeps its value.
        If dPrice = 0 Then dPrice = DBFOpen.GetDoubleData(TINVENTORYTable, "Price")
        dPrice2 = DBFOpen.GetDoubleData(TINVENTORYTable, "Price2")
        dPrice3 = DBFOpen.GetDoubleData(TINVENTORYTable, "Price3")
        dPrice4 = DBFOpen.GetDoubleData(TINVENTORYTable, "FleetPrice")
        dCostPer = DBFOpen.GetDoubleData(TINVENTORYTable, "Cost")
        If dCost = 0 Then dCost = dCostPer
        ' When the stored cost is 0 there is no ratio, so the tiers are written back unchanged.
        If dCostPer > 0 Then
            If dPrice2 > 0 Then
                dPrice2 = dPrice2 / dCostPer
                dPrice2 = dCost * dPrice2
                dPrice2 = Math.Round(dPrice2, 2)
            End If
            If dPrice3 > 0 Then
                dPrice3 = dPrice3 / dCostPer
                dPrice3 = dCost * dPrice3
                dPrice3 = Math.Round(dPrice3, 2)
            End If
            If dPrice4 > 0 Then
                dPrice4 = dPrice4 / dCostPer
                dPrice4 = dCost * dPrice4
                dPrice4 = Math.Round(dPrice4, 2)
            End If
        End If
        TINVENTORYTable.PutDouble("Price", dPrice)
        ' The tier prices are written only when the trimmed license code differs from this
        ' literal. Under Option Compare Text that comparison ignores case.
        If SysVar.iLicCode.ToString.Trim <> "LICENSE-CODE-PLACEHOLDER" Then
            TINVENTORYTable.PutDouble("Price2", dPrice2)
            TINVENTORYTable.PutDouble("Price3", dPrice3)
            TINVENTORYTable.PutDouble("FleetPrice", dPrice4)
        End If
        TINVENTORYTable.PutDouble("Cost", dCost)
    End Sub
    ''' <summary>
    ''' Passes the PO number and the PO line link to DBFOpen.UpdatePOCompleteStatus. nPoDetId is 0
    ''' when no PO line was matched in this session and the loaded row had none.
    ''' </summary>
    Private Sub CheckUpDatePoNum()
        Dim nId As Long
        nId = C1NPoNum.Value
        If nId > 0 Then
            DBFOpen.UpdatePOCompleteStatus(nId, nPoDetId)
        End If
    End Sub
    ''' <summary>
    ''' Pads the typed code and looks it up. An unknown code clears the box, sets lAddErr and
    ''' cancels, so focus stays in the box.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim cPoc As String
        cPoc = TxtPartNo.Text.ToString.Trim.ToUpper
        LblPart.ResetText()
        lAddErr = False
        If cPoc.ToString.Length > 0 Then
            If cPoc.ToString.Length < 20 Then
                cPoc = SysFunc.FillInSpace(cPoc.ToString, 20)
            End If
            If TINVENTORYTable.Find("PARTNO:" + SysFunc.PrepareStr(cPoc.ToString), "PARTS_PARTNO", False, False) = False Then
                lAddErr = True
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Part Code Validation")
                TxtPartNo.Clear()
                e.Cancel = True
                Return
            Else
                ' Price and cost are filled from the part only while they are zero, so values
                ' already typed or taken from a PO survive.
                If C1NPrice.Value = 0 Then
                    C1NPrice.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Price")
                End If
                If C1NCost.Value = 0 Then
                    C1NCost.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Cost")
                End If
                LblPart.Text = DBFOpen.GetStrData(TINVENTORYTable, "Descript").ToString.Trim
            End If
        Else
            ' A blank code raises the flag but does not cancel, so focus can still leave; the save
            ' is blocked by lAddErr instead.
            MsgBox("Blank Part Code. Please Enter a Part Code for Item Received. Required!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Part Code Validation")
            lAddErr = True
        End If

    End Sub
    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If
    End Sub
    Private Sub TxtPartNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub
    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub
    ''' <summary>
    ''' An unknown vendor only clears the box without setting lAddErr, so a receipt can be saved
    ''' with no vendor.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim cPoc, cPcd As String
        cPoc = TxtVendor.Text.ToString.Trim.ToUpper
        LblVendor.ResetText()
        If cPoc.ToString.Length > 0 Then
            cPoc = SysFunc.FillInSpace(cPoc.ToString, 20)
            cPcd = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cPoc.ToString, "NAME", "").ToString.Trim
            If cPcd.ToString.Trim.Length > 0 Then
                LblVendor.Text = cPcd.ToString.Trim
                ' When no PO is chosen yet and a part is entered, the PO number is proposed from
                ' the vendor and part through DBFOpen.ReturnPONUMByVendorPart.
                If CLng(C1NPoNum.Value) = 0 Then
                    cPcd = TxtPartNo.Text.ToString.Trim
                    If cPcd.ToString.Trim.Length > 0 Then
                        C1NPoNum.Value = DBFOpen.ReturnPONUMByVendorPart(cPoc.ToString, cPcd.ToString)
                    End If
                End If
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
            End If
        End If
    End Sub
    Private Sub C1NPoNum_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NPoNum.DoubleClick
        LookPoNum()
    End Sub
    Private Sub C1NPoNum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1NPoNum.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F5 Then
            e.Handled = True
            LookPoNum()
        End If

    End Sub
    ''' <summary>
    ''' Looks up the PODET line by the compound key of PO number, padded vendor and padded part. The
    ''' whole PO choice is cleared when no line matches.
    ''' </summary>
    Private Sub C1NPoNum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPoNum.Validating
        Dim cPoc, cPcd As String, nId As Long
        nId = C1NPoNum.Value
        cPoc = TxtVendor.Text.ToString.Trim
        cPcd = TxtPartNo.Text.ToString.Trim
        If nId > 0 Then
            cPoc = SysFunc.FillInSpace(cPoc.ToString, 20)
            cPcd = SysFunc.FillInSpace(cPcd.ToString, 20)
            If TPODETAILTable.Find("PONUM:" & nId & ";VENDOR:" & SysFunc.PrepareStr(cPoc.ToString) & ";PARTNO:" & SysFunc.PrepareStr(cPcd.ToString), "PODET_PONUM", False, False) = False Then
                MsgBox("P.O. Number with Part Number and Vendor Not on File!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Purchase Order Number Validation")
                C1NPoNum.Value = 0
                TxtUserPoNum.Text = ""
                Return
            End If
            ' QtyOut is the quantity still outstanding on the line. Zero or less clears the PO
            ' fields, but nPoDetId and nPoQty keep the values just read.
            nPoDetId = DBFOpen.GetInt64Data(TPODETAILTable, "PoDetId")
            nPoQty = DBFOpen.GetInt64Data(TPODETAILTable, "QtyOut")
            If nPoQty <= 0 Then
                MsgBox("P.O. Number received in full. P.O Closed!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Purchase Order Number Validation")
                C1NPoNum.Value = 0
                TxtUserPoNum.Text = ""
            End If
            ' A new receipt takes its quantity and unit cost from the PO line; for example, QtyOut
            ' 8 at Price 4.25 fills Qty 8 and Cost 4.25.
            If iNewInAdj = True Then
                C1NQty.Value = nPoQty
                C1NCost.Value = DBFOpen.GetDoubleData(TPODETAILTable, "Price")
            End If

            If C1NPoNum.Value > 0 Then
                TxtUserPoNum.Text = DBFOpen.GetStrData(TPODETAILTable, "UserPoNum").ToString.Trim
            End If

        Else
            TxtUserPoNum.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Going over the outstanding PO quantity needs confirmation; answering No caps the value, for
    ''' example 10 entered against 8 outstanding becomes 8.
    ''' </summary>
    Private Sub C1NQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NQty.Validating
        If nPoQty > 0 Then
            If (C1NQty.Value > nPoQty) Then
                If (MsgBox("Quantity received more then Quantity Ordered. Proceed?", MsgBoxStyle.YesNo, "Quantity Check") = MsgBoxResult.No) Then
                    C1NQty.Value = nPoQty
                End If
            End If
        End If
        ' A zero quantity is flagged but not cancelled, so BtnSave_Click refuses the save through
        ' lAddErr.
        If C1NQty.Value = 0 Then
            lAddErr = True
            MsgBox("Please enter quantity received!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Quantity Validation")
        End If
    End Sub
    ''' <summary>
    ''' The in-house PO number is padded to 15 characters and resolved to a system PO number, with 0
    ''' meaning not found. It then goes through the same PODET line match and quantity fill as
    ''' C1NPoNum_Validating.
    ''' </summary>
    Private Sub TxtUserPoNum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtUserPoNum.Validating
        Dim cPoc, cPcd, cPrt As String, nPon As Long
        cPoc = TxtUserPoNum.Text.ToString.Trim.ToUpper
        If cPoc.ToString.Length > 0 Then
            cPoc = SysFunc.FillInSpace(cPoc.ToString, 15)
            nPon = DBFOpen.ReturnInt64IDSchString("PO", "USERPONUM", cPoc.ToString, "PONUM")
            If nPon = 0 Then
                MsgBox("In-House PO Number NOT on File", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "In-House P.O Number Validation")
                TxtUserPoNum.Text = ""
                Return
            End If
            cPcd = TxtVendor.Text.ToString.Trim
            cPrt = TxtPartNo.Text.ToString.Trim
            cPcd = SysFunc.FillInSpace(cPcd.ToString, 20)
            cPrt = SysFunc.FillInSpace(cPrt.ToString, 20)
            C1NPoNum.Value = nPon
            If TPODETAILTable.Find("PONUM:" & nPon & ";VENDOR:" & SysFunc.PrepareStr(cPcd.ToString) & ";PARTNO:" & SysFunc.PrepareStr(cPrt.ToString), "PODET_PONUM", False, False) = False Then
                MsgBox("P.O. Number with Part Number and Vendor Not on File!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Purchase Order Number Validation")
                C1NPoNum.Value = 0
                TxtUserPoNum.Text = ""
                Return
            End If
            nPoDetId = DBFOpen.GetInt64Data(TPODETAILTable, "PoDetId")
            nPoQty = DBFOpen.GetInt64Data(TPODETAILTable, "QtyOut")
            If nPoQty <= 0 Then
                MsgBox("P.O. Number received in full. P.O Closed!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Purchase Order Number Validation")
                C1NPoNum.Value = 0
                TxtUserPoNum.Text = ""
            End If
            If iNewInAdj = True Then
                C1NQty.Value = nPoQty
                C1NCost.Value = DBFOpen.GetDoubleData(TPODETAILTable, "Price")
            End If

        End If
    End Sub
    ''' <summary>
    ''' This check and the cost check below only warn and never cancel, so a price under cost can
    ''' still be saved.
    ''' </summary>
    Private Sub C1NPrice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPrice.Validating
        If (C1NPrice.Value < C1NCost.Value) Then
            MsgBox("Selling price less than Cost!", MsgBoxStyle.Information, "Selling Price Validation")
        End If
    End Sub
    Private Sub C1NCost_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCost.Validating
        If (C1NPrice.Value < C1NCost.Value) Then
            MsgBox("Selling price less than Cost!", MsgBoxStyle.Information, "Selling Price Validation")
        End If
    End Sub
End Class
