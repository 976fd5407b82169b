' Looks up and fills in a parts line as the user edits it, keeps the detail grid and the loaded
' record in step, and recalculates taxes whenever a price, quantity or tax field changes.
' Validating TxtPartNo reads the PARTS row through VistaDB and copies its description, stock,
' core, price and tax flags into the controls, then calls CalcTaxes. The grid's row change, sort
' and filter events read the record id from column 4 into nDetId and call LoadInvPartRec. The
' handlers share form-level flags such as lDisplay, lFirstTime, lDClick, lColChg, lCalc and
' lUserPst. Option Compare Text makes string tests such as cSetPrice = "PRICE 2" case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider

Partial Public Class InvPart
    Inherits System.Windows.Forms.Form

    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtPartNo.Validating
        Dim cPartNo As String, lFound As Boolean, lNotAvail As Boolean, nQty As Long

        ' The part number is trimmed and upper-cased, then passed through FillInSpace with width
        ' 20, the same way TxtVendor_Validating prepares its key.
        cPartNo = TxtPartNo.Text.ToString.Trim.ToUpper
        If cPartNo.ToString.Trim.Length > 0 Then
            cPartNo = FillInSpace(cPartNo.ToString, 20)
            lFound = False

            Dim cSql As String, oDataAdapter As VistaDBDataAdapter
            Dim oDataSet As New DataSet
            ' The part number goes in as a parameter, so its text is never spliced into the SQL.
            cSql = "SELECT * FROM PARTS WHERE PARTNO = @PARTNO"
            lFound = False : lNotAvail = True
            ' This loop ends when the fill succeeds or the user cancels. After each error it shows
            ' the message and, on Retry, runs the same query again, so the code below always has a
            ' PARTS table to read.
            Do While lNotAvail
                Try
                    'Open the PARTS database and get the records
                    Using oCommand As New VistaDBCommand(cSql.ToString, TConn)
                        oCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                        oDataAdapter = New VistaDBDataAdapter With {.SelectCommand = oCommand}
                        Try
                            ' lNotAvail is cleared only after Fill returns without an exception,
                            ' so any failure keeps the retry loop going.
                            oDataAdapter.Fill(oDataSet, "PARTS")
                            lNotAvail = False
                        Finally
                            oDataAdapter.Dispose()
                        End Try
                    End Using
                Catch ExcepErr As Exception
                    If MsgBox(ExcepErr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        ' Cancelling the Validating event keeps focus in the part number box and
                        ' skips the rest of the lookup.
                        e.Cancel = True : Exit Sub
                    End If
                End Try
            Loop
            ' Each matching row overwrites the same controls, so with duplicates the last row
            ' wins. With no rows the loop body never runs and lFound stays False.
            For K As Integer = 0 To oDataSet.Tables("PARTS").Rows.Count - 1
                lFound = True : lCalc = False
                ' The format gives two decimals with thousands separators, so 1234.5 shows as "Qty
                ' On Hand: 1,234.50".
                LblOnHand.Text = "Qty On Hand: " & Format(oDataSet.Tables("PARTS").Rows(K).Item("QTY"), "###,###,##0.00")
                ' Only for this licence code is the factory part number appended to the
                ' description, after two spaces.
                If iLicCode = "LICENSE-CODE-PLACEHOLDER" Then
                    TxtDescript.Text = oDataSet.Tables("PARTS").Rows(K).Item("DESCRIPT").ToString.Trim & "  " &
                        oDataSet.Tables("PARTS").Rows(K).Item("FACTPARTNO").ToString.Trim
                Else
                    TxtDescript.Text = oDataSet.Tables("PARTS").Rows(K).Item("DESCRIPT").ToString.Trim
                End If
                ' A non-core part has its core quantity zeroed and locked. A core part gets
                ' today's return date if none is set, and takes COREPRICE as cost only when the
                ' cost is still 0, so a cost already typed in is kept.
                lCorePart = oDataSet.Tables("PARTS").Rows(K).Item("COREPART")
                If lCorePart = False Then
                    C1NCoreQty.Value = 0 : C1NCoreQty.Enabled = False
                Else
                    C1NCoreQty.Enabled = True
                    If C1DRetDate.ValueIsDbNull Then C1DRetDate.Value = Now.Date
                    If C1NCost.Value = 0 Then C1NCost.Value = oDataSet.Tables("PARTS").Rows(K).Item("COREPRICE")
                End If
                ' This branch runs for a new line or a changed part number and loads every default
                ' from the part. The Else branch runs when an existing line keeps its part, and it
                ' only offers to replace a price that differs.
                If cOldPartNo.ToString.Trim <> cPartNo.ToString.Trim Or lNewRec Then
                    ' These lines can only turn tax boxes on, never off. PST is also gated on
                    ' lInvPst, and GST is left alone unless the fleet or override rules below set
                    ' it.
                    If (oDataSet.Tables("PARTS").Rows(K).Item("CHGPST") = True And lInvPst) Then ChkChgPst.Checked = True
                    If oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX1") = True Then ChkChgOtherTax1.Checked = True
                    If oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX2") = True Then ChkChgOtherTax2.Checked = True
                    If oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX3") = True Then ChkChgOtherTax3.Checked = True
                    If oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX4") = True Then ChkChgOtherTax4.Checked = True
                    C1NLevyEach.Value = oDataSet.Tables("PARTS").Rows(K).Item("LEVY")
                    nCost = oDataSet.Tables("PARTS").Rows(K).Item("COST")
                    ' Fleet customers get FLEETPRICE. Unless the part overrides tax, they also get
                    ' the fleet PST and GST settings instead of the part's.
                    If lFleet Then
                        C1NEach.Value = oDataSet.Tables("PARTS").Rows(K).Item("FLEETPRICE")
                        If oDataSet.Tables("PARTS").Rows(K).Item("OVERRIDETAX") = False Then
                            ChkChgPst.Checked = lFleetPST : ChkChgGST.Checked = lFleetGST
                        End If
                    Else
                        C1NEach.Value = oDataSet.Tables("PARTS").Rows(K).Item("PRICE")
                        ' For non-fleet customers, cSetPrice can swap PRICE for PRICE2, PRICE3 or
                        ' FLEETPRICE. Any other value keeps PRICE.
                        If cSetPrice = "PRICE 2" Then C1NEach.Value = oDataSet.Tables("PARTS").Rows(K).Item("PRICE2")
                        If cSetPrice = "PRICE 3" Then C1NEach.Value = oDataSet.Tables("PARTS").Rows(K).Item("PRICE3")
                        If cSetPrice = "FLEET" Then C1NEach.Value = oDataSet.Tables("PARTS").Rows(K).Item("FLEETPRICE")
                    End If
                    ' When the part overrides tax, its own six flags replace whatever the earlier
                    ' lines set, whether they turned a box on or off.
                    If oDataSet.Tables("PARTS").Rows(K).Item("OVERRIDETAX") = True Then
                        ChkChgPst.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGPST")
                        ChkChgGST.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGGST")
                        ChkChgOtherTax1.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX1")
                        ChkChgOtherTax2.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX2")
                        ChkChgOtherTax3.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX3")
                        ChkChgOtherTax4.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX4")
                    End If
                    ' lCalc stays False while the fields are being filled and is set True just
                    ' before CalcTaxes runs.
                    lCalc = True
                    CalcTaxes()
                Else
                    lCalc = False
                    ' nTemp holds the price already on the line. The stored price is compared with
                    ' it exactly, so 10.00 against 10.00 gives no prompt.
                    Dim nTemp As Double = C1NEach.Value
                    ' Here a cSetPrice of "FLEET" also selects the fleet price, as in the new-line
                    ' branch.
                    If lFleet Or cSetPrice = "FLEET" Then
                        If Not (oDataSet.Tables("PARTS").Rows(K).Item("FLEETPRICE") = nTemp) Then
                            'Price difference. Get which One wants to use
                            If MsgBox("Inventory Item Selling price do not match Selling price entered. Change Price?",
                                      MsgBoxStyle.YesNo, "Selling Price") = MsgBoxResult.Yes Then
                                C1NEach.Value = oDataSet.Tables("PARTS").Rows(K).Item("FLEETPRICE")
                                If oDataSet.Tables("PARTS").Rows(K).Item("OVERRIDETAX") = False Then
                                    ChkChgPst.Checked = lFleetPST : ChkChgGST.Checked = lFleetGST
                                End If
                            End If
                        End If
                    Else
                        Dim nPrice As Double = oDataSet.Tables("PARTS").Rows(K).Item("PRICE")
                        If cSetPrice = "PRICE 2" Then nPrice = oDataSet.Tables("PARTS").Rows(K).Item("PRICE2")
                        If cSetPrice = "PRICE 3" Then nPrice = oDataSet.Tables("PARTS").Rows(K).Item("PRICE3")
                        If nPrice <> nTemp Then
                            If MsgBox("Inventory Item Selling price do not match Selling price entered. Change Price?",
                                      MsgBoxStyle.YesNo, "Selling Price") = MsgBoxResult.Yes Then
                                C1NEach.Value = nPrice
                            End If
                        End If
                    End If
                    ' The part's tax override and levy are applied whether or not the user
                    ' accepted the new price.
                    If oDataSet.Tables("PARTS").Rows(K).Item("OVERRIDETAX") = True Then
                        ChkChgPst.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGPST")
                        ChkChgGST.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGGST")
                        ChkChgOtherTax1.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX1")
                        ChkChgOtherTax2.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX2")
                        ChkChgOtherTax3.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX3")
                        ChkChgOtherTax4.Checked = oDataSet.Tables("PARTS").Rows(K).Item("CHGOTHERTAX4")
                    End If
                    C1NLevyEach.Value = oDataSet.Tables("PARTS").Rows(K).Item("LEVY")
                    lCalc = True
                    CalcTaxes()
                End If
                nQty = C1NQty.Value
                'Check Reorder Point 
                If oDataSet.Tables("PARTS").Rows(K).Item("REORDER") = True And nQty <> 0 Then
                    ' The warning fires when stock after this line would be at or below the
                    ' reorder quantity. For example, QTY 10, line quantity 4 and REORDQTY 6 gives
                    ' 6 <= 6, so the message shows.
                    If oDataSet.Tables("PARTS").Rows(K).Item("QTY") - nQty <= oDataSet.Tables("PARTS").Rows(K).Item("REORDQTY") Then
                        MsgBox("Quantity in Stock is less then or will be less then Reorder Quantity after this selection.", MsgBoxStyle.Information, "Parts Quantity Check")
                    End If
                End If
            Next
            ' For an unknown part the box and the on-hand label are reset and focus is held, so
            ' the user must enter a valid code.
            If lFound = False Then
                MsgBox("Parts Code NOT on file!", MsgBoxStyle.Critical, "Parts Code Validation")
                TxtPartNo.Text = "" : LblOnHand.Text = "Qty On Hand: 0" : e.Cancel = True
            End If
        End If
        'Put the cursor at the end of the description if any
        If TxtDescript.Text.ToString.Length > 0 Then TxtDescript.SelectionStart = TxtDescript.Text.ToString.Length
    End Sub

    ''' <summary>
    ''' Marks the grid layout as changed. ColResize sets the same flag.
    ''' </summary>
    Private Sub DbGInvPart_ColMove(ByVal sender As Object, ByVal e As ColMoveEventArgs) Handles DbGInvPart.ColMove
        lColChg = True
    End Sub

    Private Sub DbGInvPart_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DbGInvPart.DoubleClick
        ' The edit opens only when the preceding MouseUp landed in the data area. The flag is
        ' reset after each double-click, so a double-click on a header or scroll area does
        ' nothing.
        If lDClick = True Then BtnEdit_Click(sender, e)
        lDClick = False
    End Sub

    Private Sub DbGInvPart_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DbGInvPart.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is consumed so the grid does not also move to the next row.
            e.Handled = True : BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInvPart_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DbGInvPart.MouseUp
        If DbGInvPart.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub HighlightRec(nCode As Long) 'Hightlight Current Record
        ' Column 4 of the grid holds the record id. It is compared as a number after Val, so a
        ' blank or non-numeric cell reads as 0.
        Dim nMax As Integer = DbGInvPart.Splits(0).Rows.Count, nCurRec As Integer = DbGInvPart.Row, I As Integer
        If nMax <= 0 Then Exit Sub

        ' This is a circular search that starts after the current row and wraps around. For
        ' example, with nMax 5 and current row 3 it checks rows 4, 0, 1 and 2. If none match, the
        ' row stays unchanged.
        I = (nCurRec + 1) Mod nMax
        Do Until I = nCurRec
            If CLng(Val(DbGInvPart.Item(I, 4))) = nCode Then Exit Do
            I = (I + 1) Mod nMax
        Loop
        DbGInvPart.Row = I
    End Sub

    Private Sub DbGInvPart_RowColChange(ByVal sender As Object, ByVal e As RowColChangeEventArgs) Handles DbGInvPart.RowColChange
        Dim nLastRec As Integer, nCurRec As Integer

        ' Nothing reloads while the form is still initialising (lFirstTime) or while the grid is
        ' not in display mode.
        If lFirstTime = False And lDisplay = True Then
            nLastRec = e.LastRow : nCurRec = DbGInvPart.Row
            ' A negative bookmark means no record is under the cursor. nDetId 0 then loads an
            ' empty record.
            If DbGInvPart.Bookmark < 0 Then
                nDetId = 0 : LoadInvPartRec() : Exit Sub
            End If
            ' Moving between columns of the same row does not reload the record.
            If nCurRec <> nLastRec Then
                nDetId = Val(DbGInvPart.Item(DbGInvPart.Bookmark, 4))
                LoadInvPartRec()
            End If
        End If
    End Sub

    Private Sub C1NEach_Click(ByVal sender As Object, ByVal e As EventArgs) Handles C1NEach.Click
        ' Selects the whole amount on click, so typing replaces the value instead of inserting
        ' into it.
        C1NEach.SelectAll()
    End Sub

    Private Sub C1NEach_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NEach.Validating
        ' Each amount field and tax checkbox below recalculates totals when it is left or toggled.
        ' This includes the toggles made while TxtPartNo_Validating fills the line.
        CalcTaxes()
    End Sub

    Private Sub C1NPrice_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NPrice.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NQty_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NQty.Validating
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkChgOtherTax1.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkChgOtherTax2.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkChgOtherTax3.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkChgOtherTax4.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgPst_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub C1NPst_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles C1NPst.KeyDown
        ' Any key pressed in the PST amount marks the PST as entered by the user.
        e.Handled = True : lUserPst = True
    End Sub

    Private Sub C1NPst_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NPst.Validating
        CalcTaxes()
    End Sub

    Private Sub DbGInvPart_AfterSort(ByVal sender As Object, ByVal e As FilterEventArgs) Handles DbGInvPart.AfterSort
        If lDisplay Then
            ' Sorting or filtering can put a different record under the bookmark, so the record is
            ' reloaded even if the row index has not changed.
            If DbGInvPart.Bookmark < 0 Then
                nDetId = 0 : LoadInvPartRec() : Exit Sub
            End If
            nDetId = Val(DbGInvPart.Item(DbGInvPart.Bookmark, 4))
            LoadInvPartRec()
        End If
    End Sub

    Private Sub DbGInvPart_AfterFilter(ByVal sender As Object, ByVal e As FilterEventArgs) Handles DbGInvPart.AfterFilter
        If lDisplay Then
            If DbGInvPart.Bookmark < 0 Then
                nDetId = 0 : LoadInvPartRec() : Exit Sub
            End If
            nDetId = Val(DbGInvPart.Item(DbGInvPart.Bookmark, 4))
            LoadInvPartRec()
        End If
    End Sub

    Private Sub C1NTotal_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NTotal.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NLevyEach_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NLevyEach.Validating
        CalcTaxes()
    End Sub

    Private Sub ChkChgGST_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkChgGST.CheckedChanged
        ' The warning appears only when the user unchecks GST while the box has focus, so
        ' unchecking it from code during a part lookup stays silent. It is also skipped when
        ' RetIsItUS is True. It only informs and does not undo the change.
        If ChkChgGST.Checked = False And RetIsItUS() = False AndAlso ChkChgGST.Focused Then
            MsgBox(iGstText.ToString.Trim & " removed. Are you sure " & iGstText.ToString.Trim & " does not apply",
                   MsgBoxStyle.Information, iGstText.ToString.Trim & " validation")
        End If
        CalcTaxes()
    End Sub

    Private Sub DbGInvPart_ColResize(ByVal sender As Object, ByVal e As ColResizeEventArgs) Handles DbGInvPart.ColResize
        lColChg = True
    End Sub

    Private Sub BtnLabour_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnLabour.Click
        ' Setting DialogResult closes the form when it is shown modally, with iRetOpen telling the
        ' caller which button ended it.
        iRetOpen = True : DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtVendor.KeyDown
        ' F5 opens the vendor lookup, the same as a double-click.
        If e.KeyCode = Keys.F5 Then e.Handled = True : LookVendor()
    End Sub

    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtVendor.Validating
        Dim cTemp As String, cField As String

        cTemp = TxtVendor.Text.ToString.Trim.ToUpper
        If cTemp.ToString.Trim.Length > 0 Then
            cTemp = FillInSpace(cTemp.ToString, 20)
            ' The name from the VENDOR table is shown in LblVendor. An empty result means the code
            ' is not on file, so the box is cleared.
            cField = ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cTemp.ToString, "NAME", "")
            If cField.ToString.Trim.Length > 0 Then LblVendor.Text = cField.ToString.Trim : Exit Sub
            MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation") : TxtVendor.Clear()
            Exit Sub
        End If
        ' A blank code only shows a message. e.Cancel is never set here, so focus can still leave
        ' the field.
        MsgBox("Blank Vendor Code. Enter valid Vendor Code", MsgBoxStyle.Critical, "Vendor Code Validation")
    End Sub

    Private Sub DbGInvPart_FormatText(sender As Object, e As FormatTextEventArgs) Handles DbGInvPart.FormatText
        ' Column 7 shows a 1-based line number taken from the display row, so row 0 shows 1.
        If e.ColIndex = 7 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
