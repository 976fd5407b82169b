' Creates or edits one detail line of a parts or core return request, keyed by a return number and
' a detail id. Load opens the PARTS, COREADJ and PARTRDET tables, then LoadPartRetDet fills the
' vendor and date from a PARTRET query and, for an existing line, the detail fields from PARTRDET;
' in VIEW mode every input is disabled. Validating handlers on part code, quantity and PO number
' check inventory, duplicates and purchase orders, set the price from cost or core price and
' recompute the total, setting lAddErr to block saving. BtnSave_Click writes the row, recomputes
' the return amount and can loop to add another line, passing the detail id back through
' SysVar.iRetDetId.
Option Compare Text

Imports VistaDB.DDA

Public Class EditPRet

    ''' <summary>
    ''' Return header number; every lookup and saved row on this form is scoped to it.
    ''' </summary>
    Dim nRetNum As Long
    ''' <summary>
    ''' Detail id of the line being edited; for a new line it is replaced by the id assigned on
    ''' save.
    ''' </summary>
    Dim nRetDetId As Long
    ''' <summary>
    ''' True when saving inserts a new row; it stays true after an "add another" save, so each
    ''' further save also inserts.
    ''' </summary>
    Dim lNewRetDet As Boolean
    ''' <summary>
    ''' Set by the validating handlers and checked first in BtnSave_Click; cleared again by
    ''' LoadPartRetDet and at the start of TxtPartNo_Validating.
    ''' </summary>
    Dim lAddErr As Boolean
    ''' <summary>
    ''' Set once a line is saved and the user chooses to add another, so Cancel then reports OK
    ''' instead of No.
    ''' </summary>
    Dim lMulti As Boolean
    ''' <summary>
    ''' Trimmed and uppercased in the constructor; only the value "VIEW" changes behaviour.
    ''' </summary>
    Dim cEditMode As String
    ''' <summary>
    ''' Opened in Load and closed in FormClosing; after a part lookup its current row stays on that
    ''' part and is read later for quantities, prices and the description.
    ''' </summary>
    Dim TINVENTORYTable As IVistaDBTable
    Dim TPRETDTable As IVistaDBTable
    ''' <summary>
    ''' Read only in TxtPartNo_Validating, to sum the core quantity still open for the vendor and
    ''' part.
    ''' </summary>
    Dim TCOREADJUSTTable As IVistaDBTable
    ''' <summary>
    ''' nDet is only used when lNew is False; cM is normalised so a value like " view" still matches
    ''' VIEW.
    ''' </summary>
    Sub New(ByVal nId As Long, ByVal nDet As Long, ByVal lNew As Boolean, ByVal cM As String)

        InitializeComponent()
        lNewRetDet = lNew
        nRetNum = nId
        nRetDetId = nDet
        cEditMode = cM.ToString.Trim.ToUpper
    End Sub
    ''' <summary>
    ''' SysVar.iStrData is the shared channel the lookup dialog writes its pick into; it is reset to
    ''' a space first so a cancelled browse leaves nothing from an earlier lookup behind.
    ''' </summary>
    Private Sub LookPoNum()

        SysVar.iStrData = " "
        Dim LPo As New LookPo((TxtPartNo.Text.ToString), (TxtVendor.Text.ToString), C1NPoNum.Value)

        If LPo.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Val turns the returned text into a number, giving 0 when the text is not numeric.
            C1NPoNum.Value = Val(SysVar.iStrData.ToString)
        End If
        LPo.Dispose()
    End Sub
    ''' <summary>
    ''' Same pattern as LookPoNum: the picked part code comes back through SysVar.iStrData and is
    ''' written only on OK.
    ''' </summary>
    Private Sub LookPartNo()

        SysVar.iStrData = " "
        Dim LPart As New LookParts((TxtPartNo.Text.ToString))

        If LPart.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        LPart.Dispose()
    End Sub
    ''' <summary>
    ''' Called from Load and again after saving when the user adds another line, so it must fully
    ''' reset or refill the fields.
    ''' </summary>
    Private Sub LoadPartRetDet()

        Dim cVendor As String = ""
        lAddErr = False
        LblPart.ResetText()
        LblRetNum.Text = nRetNum
        Dim DSMaster As New DataSet
        Dim cSelect As String = "RETNUM, RETURNDATE, VENDOR"
        ' nRetNum is a Long, so it is concatenated as a bare numeric literal.
        Dim cSql As String = "SELECT " & cSelect.ToString & " FROM PARTRET WHERE RETNUM = " & nRetNum
        Try

            Dim MySqlAdapter As New VistaDB.Provider.VistaDBDataAdapter
            MySqlAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)
            MySqlAdapter.Fill(DSMaster, "PARTRET")
            MySqlAdapter.Dispose()
        Catch exc As Exception
            MsgBox(exc.Message, MsgBoxStyle.Critical, "Parts Returns Header Database Connection - SQL Error")
            ' After a failed query an empty table is added so the loop below sees zero rows
            ' instead of failing on a missing table.
            If Not DSMaster.Tables.Contains("PARTRET") Then DSMaster.Tables.Add("PARTRET")
        End Try
        ' With no header row the vendor stays blank and the dates keep their values; with several
        ' rows the last one wins.
        For j As Integer = 0 To DSMaster.Tables("PARTRET").Rows.Count - 1
            cVendor = DSMaster.Tables("PARTRET").Rows(j).Item("VENDOR").ToString.Trim
            TxtVendor.Text = DSMaster.Tables("PARTRET").Rows(j).Item("VENDOR").ToString.Trim
            If Not IsDBNull(DSMaster.Tables("PARTRET").Rows(j).Item("RETURNDATE")) Then
                C1DReturnDate.Value = DSMaster.Tables("PARTRET").Rows(j).Item("RETURNDATE")
                C1DRetDate.Value = DSMaster.Tables("PARTRET").Rows(j).Item("RETURNDATE")
            Else
                C1DReturnDate.Clear()
            End If
        Next
        DSMaster.Dispose()


        ' The vendor name is only looked up when a vendor is present; the key is widened to 20
        ' with FillInSpace, the same width used for every VENDOR and PARTNO key on this form.
        If cVendor.ToString.Trim.Length > 0 Then
            cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
            LblVendor.Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVendor.ToString, "NAME", "").ToString.Trim
        End If
        If lNewRetDet Then
            TxtReference.Clear()
            TxtPartNo.Clear()
            TxtReturnReason.Clear()
            C1NQty.Value = 0
            C1NPrice.Value = 0
            C1NTotal.Value = 0
            C1NPoNum.Value = 0
            C1NInvoice.Value = 0
            ' Index 0 is the parts return type and index 1 the core return type, matching the
            ' COREPART mapping below.
            CmbType.SelectedIndex = 0
            CmbType.Focus()
        Else
            ' Find positions the PARTRDET table on the line; if it is missing the detail fields
            ' stay as they were.
            If TPRETDTable.Find("RETDETID:" & nRetDetId, "PARTRDET_RETDETID", False, False) Then
                ' cVendor is reused here to hold the part number, which is then used for the
                ' description lookup.
                cVendor = DBFOpen.GetStrData(TPRETDTable, "PartNo").ToString.Trim
                TxtPartNo.Text = cVendor.ToString.Trim
                TxtReturnReason.Text = DBFOpen.GetStrData(TPRETDTable, "ReturnReason").ToString.Trim
                TxtReference.Text = DBFOpen.GetStrData(TPRETDTable, "Reference").ToString.Trim
                C1NPrice.Value = DBFOpen.GetDoubleData(TPRETDTable, "Price")
                C1NQty.Value = DBFOpen.GetInt64Data(TPRETDTable, "Qty")
                C1NPoNum.Value = DBFOpen.GetInt64Data(TPRETDTable, "PoNum")
                C1NTotal.Value = DBFOpen.GetDoubleData(TPRETDTable, "Total")
                C1NInvoice.Value = DBFOpen.GetInt64Data(TPRETDTable, "Invoice")
                ' A null return date is shown as today's date.
                If TPRETDTable.Get("RetDate").IsNull Then
                    C1DRetDate.Value = Date.Now.Date
                Else
                    C1DRetDate.Value = TPRETDTable.Get("RetDate").Value
                End If
                If DBFOpen.GetBooleanData(TPRETDTable, "COREPART") Then
                    CmbType.SelectedIndex = 1
                Else
                    CmbType.SelectedIndex = 0
                End If
                LblPart.Text = DBFOpen.ReturnNameOrDecription("PARTS", "PARTNO", cVendor.ToString, "DESCRIPT", "").ToString.Trim
                ' VIEW hides Save and disables every input, leaving only the cancel button,
                ' relabelled Exit.
                If cEditMode = "VIEW" Then
                    TxtPartNo.Enabled = False
                    C1NQty.Enabled = False
                    C1NPrice.Enabled = False
                    TxtReturnReason.Enabled = False
                    C1NTotal.Enabled = False
                    TxtReference.Enabled = False
                    C1DRetDate.Enabled = False
                    CmbType.Enabled = False
                    C1NInvoice.Enabled = False
                    BtnSave.Visible = False
                    C1NPoNum.Enabled = False
                    BtnCancel.Text = "E&xit"
                    ' Centres the button by offset: a form 600 wide gives Left = 300 - 46 = 254.
                    BtnCancel.Left = CInt((Me.Size.Width / 2) - 46)
                    ToolTip.SetToolTip(BtnCancel, "Exit Parts / Core Returns Request Detail Screen")
                    BtnCancel.Focus()
                Else
                    CmbType.Focus()
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Clears the form state and closes and disposes the three tables opened in Load.
    ''' </summary>
    Private Sub EditPRet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nRetNum = 0
        nRetDetId = 0
        lNewRetDet = False
        lAddErr = False
        lMulti = False
        cEditMode = Nothing
        TPRETDTable.Close()
        TPRETDTable.Dispose()
        TINVENTORYTable.Close()
        TINVENTORYTable.Dispose()
        TCOREADJUSTTable.Close()
        TCOREADJUSTTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab so the user moves field to field; the key press is suppressed so
    ''' it does not also reach the control.
    ''' </summary>
    Private Sub EditPRet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub EditPRet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The tables must be open before LoadPartRetDet runs, since it searches PARTRDET.
        TINVENTORYTable = DBFOpen.OpenOneFile("PARTS")
        TCOREADJUSTTable = DBFOpen.OpenOneFile("COREADJ")
        TPRETDTable = DBFOpen.OpenOneFile("PARTRDET")

        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code this Part/Core Return applies to. Press F5 or Double Click to Browse.")
        ToolTip.SetToolTip(C1NPoNum, "Enter Purchase Order Number.  Press F5 or Double Click to Browse Purchase Orders (P/O) completed by Vendor and Part")
        ToolTip.SetToolTip(TxtReturnReason, "Enter Reason for this Return.")
        ToolTip.SetToolTip(C1NPrice, "Enter Cost per unit")
        ToolTip.SetToolTip(C1NTotal, "Enter Total credit of this detail line")
        ToolTip.SetToolTip(C1DRetDate, "Enter Return Date")
        ToolTip.SetToolTip(C1NInvoice, "Enter Vendor Invoice Number this Item is Returned on")
        ToolTip.SetToolTip(C1NQty, "Enter Quantity To Return")
        ToolTip.SetToolTip(TxtReference, "Enter Any Reference for this return")
        ToolTip.SetToolTip(BtnSave, "Save Part/Core Return Request Detail Record")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Part/Core Return Request Detail Screen")

        lMulti = False

        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        LoadPartRetDet()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' After at least one "add another" save the caller gets OK and the last saved detail id, so
    ''' records already written are not treated as cancelled.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        If lMulti Then
            SysVar.iRetDetId = nRetDetId
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim lHasError As Boolean
        Dim nNextIndex As Long
        ' Any failed validation blocks the save until the part code is entered again.
        If lAddErr Then
            MsgBox("Error in Part Code.  Please Re-Enter Part Code", MsgBoxStyle.Critical, "Add Parts Purchase Order Record")
            Exit Sub
        End If
        If lNewRetDet Then
            ' The new id comes from SysFunc.ReturnNextInt64Id; it is kept in nRetDetId so Cancel
            ' and the caller can report it.
            nNextIndex = SysFunc.ReturnNextInt64Id("PARTRDET", "RETDETID")
            ' Insert opens a new row; the Put calls below fill it and Post commits it.
            TPRETDTable.Insert()
            TPRETDTable.PutInt64("RetNum", nRetNum)
            TPRETDTable.PutInt64("RetDetId", nNextIndex)
            nRetDetId = nNextIndex
        Else
            ' The row is found again because part code validation changes the active index and
            ' moves the cursor with Next.
            If Not TPRETDTable.Find("RETDETID:" & nRetDetId, "PARTRDET_RETDETID", False, False) Then
                lHasError = True
            Else
                If Not DBFOpen.LockRecord(TPRETDTable, "Purchase Order Detail Record") Then
                    lHasError = True
                End If
            End If
        End If
        ' A missing row and a failed lock both end here with the same locked-record message, and
        ' nothing is written.
        If lHasError Then
            MsgBox("Part/Core Return Request Detail Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Part/Core Return Request Detail Record")
            Exit Sub
        End If
        TPRETDTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
        TPRETDTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
        TPRETDTable.PutDouble("Price", C1NPrice.Value)
        TPRETDTable.PutString("ReturnReason", TxtReturnReason.Text.ToString)
        TPRETDTable.PutString("Reference", TxtReference.Text.ToString)
        TPRETDTable.PutInt64("Invoice", C1NInvoice.Value)
        TPRETDTable.PutInt64("PoNum", C1NPoNum.Value)
        TPRETDTable.PutInt64("Qty", C1NQty.Value)
        TPRETDTable.PutDouble("Total", C1NTotal.Value)
        If Not C1DRetDate.ValueIsDbNull Then
            TPRETDTable.PutDateTime("RetDate", C1DRetDate.Value)
        Else
            TPRETDTable.PutNull("RetDate")
        End If

        ' Only the exact text "PARTS RETURN" stores CorePart False; any other type text, including
        ' blank, stores True.
        If CmbType.Text.ToString.Trim = "PARTS RETURN" Then
            TPRETDTable.PutBoolean("CorePart", False)
        Else
            TPRETDTable.PutBoolean("CorePart", True)
        End If
        TPRETDTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TPRETDTable.PutDateTime("ChgDate", Date.Now)
        TPRETDTable.Post()
        ' Releases the row by its RowId after the post.
        TPRETDTable.Unlock(TPRETDTable.CurrentRow.RowId)
        SysVar.iRetDetId = nRetDetId
        ' Recomputes the header's return amount from its detail lines after each save.
        SysFunc.PartRetAmount(nRetNum)
        If lNewRetDet Then
            ' Choosing Yes keeps the form open with lNewRetDet still True, so LoadPartRetDet
            ' clears the fields and the next save inserts another row.
            If MsgBox("Add Another Part/Core Return Request Detail Record?", MsgBoxStyle.YesNo, "Add Another Part/Core Return Request Detail Record") = MsgBoxResult.Yes Then
                lMulti = True
                LoadPartRetDet()
            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            DialogResult = Windows.Forms.DialogResult.OK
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
    ''' Runs when focus leaves the part code; it checks the part exists, rejects duplicates on this
    ''' return, checks core eligibility and stock, then sets price and total.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim cPartNo As String = TxtPartNo.Text.ToString.Trim.ToUpper
        Dim cVendor As String
        Dim lCore As Boolean = False
        LblPart.ResetText()
        lAddErr = False
        If cPartNo.ToString.Trim.Length > 0 Then
            cVendor = TxtVendor.Text.ToString.Trim
            cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
            cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
            ' A successful Find leaves the inventory table on this part, and the reads below rely
            ' on that row.
            If Not TINVENTORYTable.Find("PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) Then
                lAddErr = True
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.Critical, "Part Code Validation")
                TxtPartNo.Clear()
                ' Cancelling keeps focus in the part code box after it is cleared.
                e.Cancel = True
                Exit Sub
            End If
            ' The duplicate search uses the composite key of return number, vendor and part.
            TPRETDTable.ActiveIndex = "PARTRDET_RETNUM"
            If TPRETDTable.Find("RETNUM:" & nRetNum & ";VENDOR:" & SysFunc.PrepareStr(cVendor.ToString) & ";PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "PARTRDET_RETNUM", False, False) Then
                ' For a new line any match on the same return, vendor and part is a duplicate.
                If lNewRetDet Then
                    MsgBox("Duplicate Part Code on this Parts Return Request", MsgBoxStyle.Critical, "Duplicate Part Code Check")
                    TxtPartNo.Clear()
                    e.Cancel = True
                    lAddErr = True
                Else
                    ' Taken before Next moves the cursor off the row Find returned.
                    Dim lOtherLine As Boolean = DBFOpen.GetInt64Data(TPRETDTable, "RetDetId") <> nRetDetId
                    TPRETDTable.Next()
                    ' The row Find lands on may be this line itself, so in edit mode a duplicate
                    ' is flagged when that row is another line, or when the next row in the index
                    ' carries the same RETNUM, vendor and part. Option Compare Text makes these
                    ' string tests case-insensitive.
                    If lOtherLine OrElse (DBFOpen.GetInt64Data(TPRETDTable, "RetNum") = nRetNum And DBFOpen.GetStrData(TPRETDTable, "Vendor").ToString = cVendor.ToString And DBFOpen.GetStrData(TPRETDTable, "PartNo").ToString = cPartNo.ToString) Then
                        MsgBox("Duplicate Part Code on this Parts Return Request", MsgBoxStyle.Critical, "Duplicate Part Code Check")
                        TxtPartNo.Clear()
                        e.Cancel = True
                        lAddErr = True
                    End If
                End If
            End If
            ' A core return needs a part flagged COREPART; otherwise the error is shown and lCore
            ' stays False.
            If CmbType.Text.ToString.Trim = "CORE RETURN" Then
                If Not DBFOpen.GetBooleanData(TINVENTORYTable, "COREPART") Then
                    MsgBox("Error - Core Returns not Allowed on Part Code Selected.", MsgBoxStyle.Critical, "Part Core Returns")
                    lAddErr = True
                    lCore = False
                    LblCoreTot.Visible = False
                Else
                    lCore = True
                    Dim nCoreVendorTot As Long
                    nCoreVendorTot = 0
                    TCOREADJUSTTable.ActiveIndex = "COREADJ_VENDOR"
                    ' Finds the first incomplete adjustment for the vendor and part; the loop sums
                    ' QtyIn while rows still match, so QtyIn 3 and 2 followed by another part
                    ' gives 5.
                    If TCOREADJUSTTable.Find("VENDOR:" & SysFunc.PrepareStr(cVendor.ToString) & ";COMPLETE:False;PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "COREADJ_VENDOR", False, False) Then
                        While DBFOpen.GetStrData(TCOREADJUSTTable, "VENDOR").ToString.Trim = cVendor.ToString.Trim And Not DBFOpen.GetBooleanData(TCOREADJUSTTable, "COMPLETE") And DBFOpen.GetStrData(TCOREADJUSTTable, "PARTNO").ToString.Trim = cPartNo.ToString.Trim And Not TCOREADJUSTTable.EndOfTable
                            nCoreVendorTot = nCoreVendorTot + DBFOpen.GetInt64Data(TCOREADJUSTTable, "QtyIn")

                            TCOREADJUSTTable.Next()
                        End While
                    End If

                    LblCoreTot.Visible = True
                    LblCoreTot.Text = "Vendor Part Core in Inventory: " & nCoreVendorTot
                    LblCoreTot.Refresh()

                End If
            End If
            ' lCore is False for a parts return and for a rejected core return, so those compare
            ' against QTY instead of COREQTY.
            If lCore Then
                If C1NQty.Value > DBFOpen.GetInt64Data(TINVENTORYTable, "COREQTY") Then
                    ' Answering Yes allows the excess; only No sets lAddErr.
                    If MsgBox("Core Quantity Returning more than In Inventory! Proceed?", MsgBoxStyle.YesNo, "Core Quantity Validation") = MsgBoxResult.No Then
                        lAddErr = True
                    End If
                End If
            Else
                If C1NQty.Value > DBFOpen.GetInt64Data(TINVENTORYTable, "QTY") Then
                    If MsgBox("Quantity Returning more than In Inventory! Proceed?", MsgBoxStyle.YesNo, "Quantity Validation") = MsgBoxResult.No Then
                        lAddErr = True
                    End If
                End If
            End If
            ' A core return is priced from CorePrice and any other line from Cost, replacing a
            ' typed price.
            If Not lCore Then
                C1NPrice.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Cost")
            Else
                C1NPrice.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "CorePrice")
            End If
            TotQty()
            LblPart.Text = DBFOpen.GetStrData(TINVENTORYTable, "Descript").ToString.TrimEnd
        Else
            ' A blank code sets lAddErr without cancelling, so focus can still leave the field.
            lAddErr = True
            MsgBox("Error. Part Code Required", MsgBoxStyle.Critical, "Blank Part Code")
        End If
    End Sub
    ''' <summary>
    ''' Total is always quantity times price: 4 at 12.50 gives 50.
    ''' </summary>
    Private Sub TotQty()
        C1NTotal.Value = C1NQty.Value * C1NPrice.Value
    End Sub

    ''' <summary>
    ''' Repeats the stock check and pricing for the current part whenever the quantity is left; zero
    ''' or a negative quantity sets lAddErr.
    ''' </summary>
    Private Sub C1NQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NQty.Validating
        If C1NQty.Value > 0 Then
            Dim cPartNo As String
            Dim lCore As Boolean = False
            cPartNo = TxtPartNo.Text.ToString.Trim.ToUpper
            If cPartNo.ToString.Trim.Length > 0 Then
                cPartNo = cPartNo.ToString.Trim
                cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
                ' If the part is not found here, no checks or pricing are done and only the total
                ' is recomputed.
                If TINVENTORYTable.Find("PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) Then
                    If CmbType.Text.ToString.Trim = "CORE RETURN" Then
                        lCore = True
                    End If
                    If lCore Then
                        If C1NQty.Value > DBFOpen.GetInt64Data(TINVENTORYTable, "COREQTY") Then
                            If MsgBox("Core Quantity Returning more than In Inventory! Proceed?", MsgBoxStyle.YesNo, "Core Quantity Validation") = MsgBoxResult.No Then
                                lAddErr = True
                            End If
                        End If
                    Else
                        If C1NQty.Value > DBFOpen.GetInt64Data(TINVENTORYTable, "QTY") Then
                            If MsgBox("Quantity Returning more than In Inventory! Proceed?", MsgBoxStyle.YesNo, "Quantity Validation") = MsgBoxResult.No Then
                                lAddErr = True
                            End If
                        End If
                    End If
                    If Not lCore Then
                        C1NPrice.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Cost")
                    Else
                        C1NPrice.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "CorePrice")
                    End If
                    TotQty()
                    LblPart.Text = DBFOpen.GetStrData(TINVENTORYTable, "Descript").ToString.Trim
                End If
            End If
        Else
            lAddErr = True
            MsgBox("Error. Quantity Required", MsgBoxStyle.Critical, "Quantity Validation")
        End If
        ' The total is recomputed in every case, including a rejected quantity.
        TotQty()
    End Sub

    ''' <summary>
    ''' Carries a hand-edited price into the total.
    ''' </summary>
    Private Sub C1NPRICE_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPrice.Validating
        TotQty()
    End Sub

    ''' <summary>
    ''' A typed total does not stick: leaving the box puts back quantity times price.
    ''' </summary>
    Private Sub C1NTotal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NTotal.Validating
        TotQty()
    End Sub
    ''' <summary>
    ''' Despite its name, this handles the PO number box and opens the PO browse.
    ''' </summary>
    Private Sub C1nRetNum_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NPoNum.DoubleClick
        LookPoNum()
    End Sub

    ''' <summary>
    ''' F5 in the PO number box opens the same browse as a double click.
    ''' </summary>
    Private Sub C1nRetNum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1NPoNum.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPoNum()
        End If
    End Sub

    ''' <summary>
    ''' Zero means no purchase order and is not checked; a non-zero number must have a PODET row for
    ''' this vendor and part.
    ''' </summary>
    Private Sub C1NPONum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPoNum.Validating
        Dim nPoNum As Long
        nPoNum = C1NPoNum.Value
        If nPoNum > 0 Then
            Dim cVendor As String = TxtVendor.Text.ToString.Trim
            Dim cPartNo As String = TxtPartNo.Text.ToString.Trim
            cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
            cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
            Dim lFound As Boolean
            lFound = False
            Dim DSMaster As New DataSet
            Dim cSelect As String = "PONUM, PARTNO, VENDOR"
            ' Vendor and part are passed as parameters, padded to width 20; the PO number is a
            ' Long concatenated into the text.
            Dim cSql As String = "SELECT " & cSelect.ToString & " FROM PODET WHERE PONUM = " & nPoNum & " AND VENDOR = @VENDOR AND PARTNO = @PARTNO"
            Try

                Dim MySqlAdapter As New VistaDB.Provider.VistaDBDataAdapter
                MySqlAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)
                MySqlAdapter.SelectCommand.Parameters.AddWithValue("@VENDOR", cVendor.ToString)
                MySqlAdapter.SelectCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                MySqlAdapter.Fill(DSMaster, "PODET")
                MySqlAdapter.Dispose()
            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Critical, "PO Detail Database Connection - SQL Error")
                DSMaster.Dispose()
                ' On a query error the PO number is left as entered.
                Exit Sub
            End Try
            ' Any returned row counts as found.
            For j As Integer = 0 To DSMaster.Tables("PODET").Rows.Count - 1
                lFound = True
            Next
            DSMaster.Dispose()
            If Not lFound Then
                MsgBox("P.O. Number with Part Number and Vendor Not on File!", MsgBoxStyle.Critical, "Purchase Order Number Validation")
                ' An unmatched PO number is reset to 0 without cancelling, so focus still moves
                ' on.
                C1NPoNum.Value = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0, the parts return type, or no selection hides the core quantity label shown by part
    ''' validation.
    ''' </summary>
    Private Sub CmbType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbType.Validating
        If CmbType.SelectedIndex <= 0 Then
            LblCoreTot.Visible = False
        End If
    End Sub
End Class
