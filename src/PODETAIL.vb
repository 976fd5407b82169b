' Handles adding, editing or viewing one line (part, quantity, price) of a purchase order, reading
' and writing the PODET table directly and reading PO, POINVWO and PARTS through SQL. The
' constructor stores the PO number, detail id and mode; Load opens the PODET table and calls
' LoadPORec, which fills the header, the linked invoice and work order list and, outside ADD mode,
' the stored line. Edits to quantity or price recompute the outstanding quantity and total through
' TotQty. The part code is checked against PARTS and for duplicates on the same PO before Save
' writes the record, updates the PO header and either closes or reloads for another part. Option
' Compare Text makes string tests such as cMode = "ADD" case-insensitive.
Option Compare Text
Public Class PODetail
    Dim nPoNum As Int64
    Dim nPoDetId As Int64
    Dim cMode As String
    ''' <summary>
    ''' Ordered and received quantities as last loaded or saved; C1NQty_Validating falls back to
    ''' nTotQty when an entry is rejected.
    ''' </summary>
    Dim nTotQty As Int64
    Dim nTotRec As Int64
    ''' <summary>
    ''' Set once a part has been saved and the user asks to add another; BtnCancel then returns OK
    ''' instead of No.
    ''' </summary>
    Dim lMulti As Boolean
    ''' <summary>
    ''' Opened in Load and closed in FormClosing; Find and Insert set its current row, which every
    ''' Get*, Put* and Post call acts on.
    ''' </summary>
    Dim TPODetailTable As VistaDB.DDA.IVistaDBTable

    Private Sub LookPartNo()
        ' The lookup dialog leaves the chosen code in SysVar.iStrData, so it is reset first and
        ' read only when the dialog returns OK.
        SysVar.iStrData = " "
        Dim EForm As New LookParts(TxtPartNo.Text.ToString)
        If EForm.ShowDialog = DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        EForm.Dispose()
    End Sub

    Private Sub DisplayVinNumber()
        Dim nCtr As Integer
        Dim cInvWo As String
        LblVin.Visible = True
        LblVin.Text = "VEHICLE VIN #'s" + vbCrLf
        Dim DS As New DataSet
        ' Each POINVWO row links this PO to an invoice, a work order or both; every positive
        ' number adds a line with its VEH_ID, looked up in INVOICE or WORDER. If the query fails,
        ' the label keeps only its heading.
        cInvWo = "SELECT * FROM POINVWO WHERE PONUM = " & nPoNum & " ORDER BY POTYPE"
        Try
            Dim AD As New VistaDB.Provider.VistaDBDataAdapter
            AD.SelectCommand = New VistaDB.Provider.VistaDBCommand(cInvWo.ToString, SysVar.TConn)
            AD.Fill(DS, "POINVWO")
            AD.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical,
                "Purchase Order Linked Invoices Database Connection - SQL Error")
            Exit Sub
        End Try
        For nCtr = 0 To DS.Tables("POINVWO").Rows.Count - 1
            If DS.Tables("POINVWO").Rows(nCtr)("INVOICE") > 0 Then
                LblVin.Text &= "INVOICE:  " & DS.Tables("POINVWO").Rows(nCtr)("INVOICE") & "   " & ReturnNameOrDecription("INVOICE", "INVOICE", DS.Tables("POINVWO").Rows(nCtr)("INVOICE"), "VEH_ID", "SIXID").ToString.Trim & vbCrLf
            End If
            If DS.Tables("POINVWO").Rows(nCtr)("WONUM") > 0 Then
                LblVin.Text &= "WORK ORDER:  " & DS.Tables("POINVWO").Rows(nCtr)("WONUM") & "   " & ReturnNameOrDecription("WORDER", "ORDERNUM", DS.Tables("POINVWO").Rows(nCtr)("WONUM"), "VEH_ID", "SIXID").ToString.Trim & vbCrLf
            End If
        Next
        DS.Dispose()
    End Sub
    'INITIAL LOAD OF PO MASTER RECORD
    Private Sub LoadPORec()
        Dim cVendor, cPartNo As String
        Dim DSPO As New DataSet
        Dim cPOTable As String
        Dim nCtr As Int32
        ' Cleared so that a reload after "add another part" does not carry the previous line's
        ' quantities.
        nTotQty = 0
        nTotRec = 0
        LblPart.ResetText()
        LblPoNum.Text = nPoNum
        DisplayVinNumber()
        cVendor = ""
        cPOTable = "SELECT PONUM, VENDOR, USERPONUM, PODATE, DELDATE FROM PO WHERE PONUM = " & nPoNum
        Try
            Dim AD As New VistaDB.Provider.VistaDBDataAdapter
            AD.SelectCommand = New VistaDB.Provider.VistaDBCommand(cPOTable.ToString, SysVar.TConn)
            AD.Fill(DSPO, "PO")
            AD.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical,
                "Purchase Order Header Database Connection - SQL Error")
            ' On a failed query an empty PO table is added, so the loop below runs zero times
            ' instead of failing on a missing table.
            If Not DSPO.Tables.Contains("PO") Then DSPO.Tables.Add("PO")
        End Try
        ' If several header rows come back, the last one wins; with none, cVendor stays empty and
        ' the vendor name lookup is skipped.
        For nCtr = 0 To DSPO.Tables("PO").Rows.Count - 1
            TxtVendor.Text = DSPO.Tables("PO").Rows(nCtr)("VENDOR").ToString.Trim
            TxtUserPoNum.Text = DSPO.Tables("PO").Rows(nCtr)("USERPONUM").ToString.Trim
            If Not IsDBNull(DSPO.Tables("PO").Rows(nCtr)("PODATE")) Then
                C1DPODate.Value = DSPO.Tables("PO").Rows(nCtr)("PODATE")
            Else
                C1DPODate.Clear()
            End If
            If Not IsDBNull(DSPO.Tables("PO").Rows(nCtr)("DELDATE")) Then
                C1DDelDate.Value = DSPO.Tables("PO").Rows(nCtr)("DELDATE")
            Else
                C1DDelDate.Clear()
            End If
            cVendor = DSPO.Tables("PO").Rows(nCtr)("VENDOR").ToString.Trim
        Next
        DSPO.Dispose()
        If cVendor.ToString.Trim.Length > 0 Then
            ' The vendor goes through FillInSpace(…, 20), the same form used for key values in the
            ' other lookups here, before the name is fetched.
            cVendor = FillInSpace(cVendor.ToString, 20)
            LblVendor.Text = ReturnNameOrDecription("VENDOR", "VENDOR", cVendor.ToString, "NAME", "").ToString.Trim
        End If
        TxtVendor.Enabled = False
        C1DDelDate.Enabled = False
        C1DPODate.Enabled = False

        ' ADD mode reads no PODET record: the line fields are cleared and entry starts at the part
        ' code.
        If cMode = "ADD" Then
            TxtNotes.Clear()
            TxtPartNo.Clear()
            TxtPartsDesc.Clear()
            C1NQty.Value = 0
            C1NPRICE.Value = 0
            C1NTotal.Value = 0
            C1NQtyRec.Value = 0
            C1NQtyOut.Value = 0
            TxtPartNo.Focus()
            Exit Sub
        End If

        ' For edit or view, the line is found by id through the PODET_PODETID index; if it is not
        ' found, the fields keep whatever they held.
        If TPODetailTable.Find("PODETID:" & nPoDetId, "PODET_PODETID", False, False) = True Then
            cPartNo = GetStrData(TPODetailTable, "PartNo").ToString.Trim
            cPartNo = FillInSpace(cPartNo.ToString, 20)
            TxtPartNo.Text = cPartNo.ToString.Trim
            TxtPartsDesc.Text = GetStrData(TPODetailTable, "PartsDesc").ToString.Trim
            C1NPRICE.Value = GetDoubleData(TPODetailTable, "Price")
            TxtNotes.Text = GetStrData(TPODetailTable, "Notes").ToString.TrimEnd
            C1NQty.Value = GetInt64Data(TPODetailTable, "Qty")
            C1NQtyRec.Value = GetInt64Data(TPODetailTable, "QtyRec")
            C1NQtyOut.Value = GetInt64Data(TPODetailTable, "QtyOut")
            C1NTotal.Value = GetDoubleData(TPODetailTable, "Total")
            nTotQty = GetInt64Data(TPODetailTable, "Qty")
            nTotRec = GetInt64Data(TPODetailTable, "QtyRec")
            LblPart.Text = ReturnNameOrDecription("PARTS", "PARTNO", cPartNo.ToString, "DESCRIPT", "").ToString.Trim
            ' The line is read-only when fully received (Qty 10, QtyRec 10), voided, or opened in
            ' VIEW. This includes a line with both quantities at zero. Save is hidden, and Cancel
            ' becomes a centred Exit.
            If nTotRec = nTotQty Or GetBooleanData(TPODetailTable, "Void") = True Or cMode = "VIEW" Then
                TxtPartNo.Enabled = False
                C1NQty.Enabled = False
                C1NPRICE.Enabled = False
                TxtPartsDesc.Enabled = False
                C1NTotal.Enabled = False
                TxtNotes.Enabled = False
                BtnSave.Visible = False
                BtnCancel.Text = "E&xit"
                BtnCancel.Left = Me.Size.Width / 2 - 46
                ToolTip.SetToolTip(BtnCancel, "Exit Purchase Order (PO) Detail Screen")
                BtnCancel.Focus()
            ElseIf nTotRec > 0 Then
                TxtPartNo.Enabled = False
                C1NQty.Focus()
            Else
                TxtPartNo.Focus()
            End If
        End If

    End Sub
    Public Sub New(ByVal nPOId As Int64, ByVal nDet As Int64, ByVal cM As String)
        InitializeComponent()
        ' The mode is trimmed and upper-cased; the code checks only for "ADD" and "VIEW", so any
        ' other value takes the edit path.
        cMode = cM.ToString.Trim.ToUpper
        nPoNum = nPOId
        nPoDetId = nDet
    End Sub

    ''' <summary>
    ''' Resets the form state and releases the PODET table opened in Load.
    ''' </summary>
    Private Sub PODetail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lMulti = False
        nPoNum = 0
        nPoDetId = 0
        cMode = Nothing
        nTotQty = 0
        nTotRec = 0
        TPODetailTable.Close()
        TPODetailTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub PODetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus like Tab and is suppressed so the focused control never receives it.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PODetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'OPEN TABLE FILES
        TPODetailTable = OpenOneFile("PODET")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code this PO applies to. Press F5 or Double Click to Browse.")
        ToolTip.SetToolTip(TxtPartsDesc, "Enter Part Description - this will be used for Purchase Order printing.")
        ToolTip.SetToolTip(C1NPRICE, "Enter Cost per unit")
        ToolTip.SetToolTip(C1NTotal, "Enter Total Cost of this PO")
        ToolTip.SetToolTip(C1NQty, "Enter Quantity To Order")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes / remarks - for office use only")
        ToolTip.SetToolTip(BtnSave, "Save Part PO Record")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Part PO Detail Screen")
        LblVin.Visible = False
        lMulti = False
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        TxtUserPoNum.Enabled = False
        LoadPORec()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Setting DialogResult closes the modal form; OK tells the caller that at least one extra
        ' part was added in this session.
        If lMulti = True Then
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            DialogResult = Windows.Forms.DialogResult.No
        End If
        Exit Sub
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim cPartNo As String
        Dim nLastPoId As Int64
        Dim Reply As Integer
        ' A blank part code is stopped here, because TxtPartNo_Validating warns about blanks
        ' without cancelling.
        If TxtPartNo.Text.ToString.Trim.Length = 0 Then
            MsgBox("Error in Part Code.  Please Re-Enter Part Code", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Add Parts Purchase Order Record")
            Exit Sub
        End If
        If cMode = "ADD" Then
            ' ADD takes the next PODETID, inserts a new row and sets its keys; nPoDetId then holds
            ' the new id, so later duplicate checks exclude this row.
            nLastPoId = SysFunc.ReturnNextInt64Id("PODET", "PODETID")
            TPODetailTable.Insert()
            TPODetailTable.PutInt64("PoNum", nPoNum)
            TPODetailTable.PutInt64("PoDetId", nLastPoId)
            TPODetailTable.PutString("UserPoNum", TxtUserPoNum.Text.ToString.Trim)
            TPODetailTable.PutBoolean("Complete", False)
            TPODetailTable.PutBoolean("Void", False)
            nPoDetId = nLastPoId
        Else
            ' Edits must find the row again and lock it before writing; if either step fails, the
            ' save ends with nothing written.
            If TPODetailTable.Find("PODETID:" & nPoDetId, "PODET_PODETID", False, False) = False Then
                MsgBox("Parts PO Detail Record Locked by another.  Cannot Save record.", MsgBoxStyle.OkOnly +
                    MsgBoxStyle.Critical, "Save Changes to Parts Purchase Order Detail Record")
                Exit Sub
            ElseIf LockRecord(TPODetailTable, "Purchase Order Detail Record") = False Then
                MsgBox("Parts Purchase Order Detail Record Locked by another.  Cannot Save record.", MsgBoxStyle.OkOnly +
                       MsgBoxStyle.Critical, "Save Changes to Parts Purchase Order Detail Record")
                Exit Sub
            End If
        End If
        cPartNo = TxtPartNo.Text.ToString.Trim.ToUpper
        TPODetailTable.PutString("PartNo", cPartNo.ToString)
        TPODetailTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
        TPODetailTable.PutDouble("Price", C1NPRICE.Value)
        TPODetailTable.PutString("Notes", TxtNotes.Text.ToString)
        TPODetailTable.PutString("PartsDesc", TxtPartsDesc.Text.ToString)
        TPODetailTable.PutInt64("QtyRec", C1NQtyRec.Value)
        TPODetailTable.PutInt64("QtyOut", C1NQtyOut.Value)
        TPODetailTable.PutInt64("Qty", C1NQty.Value)
        TPODetailTable.PutDouble("Total", C1NTotal.Value)
        nTotQty = C1NQty.Value
        nTotRec = C1NQtyRec.Value
        SysVar.iPODetId = nPoDetId

        ' Complete is set only when a positive quantity is fully received (Qty 5, QtyRec 5). A
        ' line with Qty 5 and QtyRec 3 keeps its stored flag, because nothing here sets it back to
        ' False.
        If nTotQty > 0 Then
            If nTotQty = nTotRec Then
                TPODetailTable.PutBoolean("Complete", True)
            End If
        End If
        ' Post writes the row, and then the lock from LockRecord or Insert is released on the same
        ' row id.
        TPODetailTable.Post()
        TPODetailTable.Unlock(TPODetailTable.CurrentRow.RowId)
        ' The header completion and total are updated after Post, so they include this line.
        UpdatePOCompleteStatus(nPoNum, nPoDetId)
        UpdatePOTotalAmount(nPoNum)
        If cMode = "ADD" Then
            ' A newly added open line makes the whole PO incomplete, so the header flag is cleared
            ' before asking about another part.
            CompleteHeaderPO()
            Reply = MsgBox("Add Another Part to Purchase Order?", MsgBoxStyle.YesNo, "Add Another Inventory Item to Purchase Order")
            If Reply = vbYes Then
                lMulti = True
                ' Id 0 makes LoadPORec and the duplicate check treat the next entry as a new line,
                ' and the form stays open.
                nPoDetId = 0
                LoadPORec()
            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            DialogResult = Windows.Forms.DialogResult.OK
        End If

        Exit Sub
    End Sub
    Private Sub CompleteHeaderPO()
        Cursor.Current = Cursors.Hand
        Try
            Dim ADU As New VistaDB.Provider.VistaDBDataAdapter
            ' False.ToString puts the literal False into the SQL text. Errors are shown in a
            ' message box and not passed on.
            ADU.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PO SET COMPLETE = " & False.ToString _
                                                                    & " " & " WHERE PONUM = " & nPoNum, SysVar.TConn)
            ADU.UpdateCommand.ExecuteNonQuery()
            ADU.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "P/O Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default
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
    ''' Runs when focus leaves the part code box. The code is looked up in PARTS in its 20-wide
    ''' FillInSpace form. Setting e.Cancel keeps focus in the box after a duplicate or an unknown
    ''' code, and the box is cleared in both cases.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim cPartNo As String
        Dim cVendor As String
        Dim nCtr As Int32
        Dim PartOK As Boolean
        cPartNo = TxtPartNo.Text.ToString.Trim.ToUpper
        cVendor = TxtVendor.Text.ToString.Trim
        LblPart.ResetText()
        If cPartNo.ToString.Length > 0 Then
            cVendor = cVendor.ToString.Trim
            cVendor = FillInSpace(cVendor.ToString, 20)
            cPartNo = cPartNo.ToString.Trim
            cPartNo = FillInSpace(cPartNo.ToString, 20)
            Dim DSPARTS As New DataSet
            Dim cPartsTable As String
            PartOK = False
            cPartsTable = "SELECT PARTNO, COST, DESCRIPT FROM PARTS WHERE PARTNO = " & PrepareStr(cPartNo.ToString)
            Try
                Dim AD As New VistaDB.Provider.VistaDBDataAdapter
                AD.SelectCommand = New VistaDB.Provider.VistaDBCommand(cPartsTable.ToString, SysVar.TConn)
                AD.Fill(DSPARTS, "PARTS")
                AD.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical,
                    "Parts Database Connection - SQL Error")
                ' Same empty-table fallback as LoadPORec, so a failed query ends in the "not on
                ' file" message.
                If Not DSPARTS.Tables.Contains("PARTS") Then DSPARTS.Tables.Add("PARTS")
            End Try
            For nCtr = 0 To DSPARTS.Tables("PARTS").Rows.Count - 1
                PartOK = True
                If CheckIPODetailExists(cVendor.ToString, cPartNo.ToString) = False Then
                    LblPart.Text = DSPARTS.Tables("PARTS").Rows(nCtr)("DESCRIPT").ToString.Trim
                    ' Description and price from PARTS fill only empty or zero fields, so values
                    ' typed in are kept. A new price then recomputes the total.
                    If TxtPartsDesc.Text.ToString.Trim.Length = 0 Then
                        TxtPartsDesc.Text = DSPARTS.Tables("PARTS").Rows(nCtr)("DESCRIPT").ToString.Trim
                    End If
                    If C1NPRICE.Value = 0 Then
                        C1NPRICE.Value = DSPARTS.Tables("PARTS").Rows(nCtr)("COST")
                        TotQty()
                    End If
                Else
                    MsgBox("Duplicate Part Code on this Purchase Order", MsgBoxStyle.OkOnly +
                           MsgBoxStyle.Critical, "Duplicate Part Code Check")
                    TxtPartNo.Clear()
                    e.Cancel = True
                    Exit For
                End If
            Next
            DSPARTS.Dispose()
            If PartOK = False Then
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.OkOnly +
                       MsgBoxStyle.Critical, "Part Code Validation")
                TxtPartNo.Clear()
                e.Cancel = True
            End If
        Else
            ' A blank code gives a warning only; e.Cancel stays false, so focus can move on.
            MsgBox("Blank Part Code. Please Enter a Valid Part Code for PO", MsgBoxStyle.OkOnly +
                   MsgBoxStyle.Critical, "Parts Code Validation")
        End If
    End Sub

    ''' <summary>
    ''' Derives the outstanding quantity and the total from quantity, received and price. Example:
    ''' Qty 10, QtyRec 4, Price 2.50 gives QtyOut 6 and Total 25. Because it also runs on leaving
    ''' C1NTotal, a total typed by hand is always replaced.
    ''' </summary>
    Private Sub TotQty()
        C1NQtyOut.Value = C1NQty.Value - C1NQtyRec.Value
        C1NTotal.Value = C1NQty.Value * C1NPRICE.Value
    End Sub

    Private Sub C1NQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NQty.Validating
        ' Example: QtyRec 6 and a new Qty of 4 are rejected, and Qty reverts to nTotQty without a
        ' recompute. Focus is not held in the box.
        If C1NQtyRec.Value > C1NQty.Value Then
            MsgBox("Quantity Received greater then total quantity ordered!", MsgBoxStyle.OkOnly +
                   MsgBoxStyle.Critical, "Quantity Ordered Validation")
            C1NQty.Value = nTotQty
            Exit Sub
        End If
        TotQty()
    End Sub

    Private Sub C1NPRICE_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPRICE.Validating
        TotQty()
    End Sub

    Private Sub C1NTotal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NTotal.Validating
        TotQty()
    End Sub

    ''' <summary>
    ''' Returns True when another PODET row on this PO has the same vendor and part code, both
    ''' normalised the same way as in the validating handler.
    ''' </summary>
    Private Function CheckIPODetailExists(ByVal cVendor As String, ByVal cPartNo As String) As Boolean
        Dim nCtr As Integer
        Dim ReadFile As Boolean = True
        Dim DSINVDETAIL As New DataSet
        Dim cCommand As String
        Dim DupExist As Boolean = False
        cVendor = cVendor.ToString.Trim
        cVendor = FillInSpace(cVendor.ToString, 20)
        cPartNo = cPartNo.ToString.Trim.ToUpper
        cPartNo = FillInSpace(cPartNo.ToString, 20)
        cCommand = "SELECT PONUM, PODETID, VENDOR, PARTNO FROM PODET WHERE PONUM = " & nPoNum _
                   & " AND VENDOR = " & PrepareStr(cVendor.ToString) & " AND PARTNO = " & PrepareStr(cPartNo.ToString)
        ' A failed query is retried until it succeeds or the user picks Cancel. Cancel leaves an
        ' empty table, so the result is False.
        Do While ReadFile = True
            Try
                Dim AD2 As New VistaDB.Provider.VistaDBDataAdapter
                AD2.SelectCommand = New VistaDB.Provider.VistaDBCommand(cCommand.ToString, SysVar.TConn)
                AD2.Fill(DSINVDETAIL, "PODET")
                ReadFile = False
                AD2.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical,
                       "P/O Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ReadFile = False
                    If Not DSINVDETAIL.Tables.Contains("PODET") Then DSINVDETAIL.Tables.Add("PODET")
                End If
            End Try
        Loop
        For nCtr = 0 To DSINVDETAIL.Tables("PODET").Rows.Count - 1
            If nPoDetId > 0 Then
                If Not nPoDetId = DSINVDETAIL.Tables("PODET").Rows(nCtr)("PODETID") Then
                    DupExist = True
                End If
            Else
                DupExist = True
            End If
        Next
        CheckIPODetailExists = DupExist
        DSINVDETAIL.Dispose()

        Exit Function
    End Function

End Class
