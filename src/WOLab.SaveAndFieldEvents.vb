' Saves one labour line of a work order from the form's fields into the VistaDB table TWOLabTable,
' and drives the line's entry fields and its grid. A save either inserts a new row with a fresh
' DetId, or finds and locks the existing row. It then writes every field, posts, unlocks, links
' parts, recalculates totals, reloads and reselects the saved row in DbGWOLab. Grid events read
' the DetId from column 4 of the current row into nDetId and call LoadWOLabRec; lDisplay and
' lFirstTime gate those reloads. Changes to the labour code, price, hours and tax fields end in
' CalcTaxes. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports System.Math
Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.DDA
Imports VistaDB.Provider

Partial Public Class WOLab
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the form's values to the current labour row. The order of steps matters: lock or
    ''' insert, write, post, unlock, link parts, PostTots, then reload with grid events held off.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nCode As Long
        Dim dOldDate As Date
        ' nCode starts as the current DetId and is replaced only for a new row; HighlightRec later
        ' uses it to find the saved line.
        nCode = nDetId
        ' The work order date is captured before any reload, so the row is stamped with the date
        ' in effect when Save was clicked.
        dOldDate = dWODate
        BtnSet(False)

        If lNewRec Then
            ' A new row gets its DetId from ReturnNextLabDetId before Insert. nDetId is then
            ' updated so the reload and the hours form target the new row.
            nCode = ReturnNextLabDetId()
            TWOLabTable.Insert()
            TWOLabTable.PutInt64("DetId", nCode)
            ' PstAmt is zeroed at insert and overwritten below from C1NPstAmt. WarrantyLabour is
            ' set only here, so edits leave it as stored.
            TWOLabTable.PutDouble("PstAmt", 0)
            TWOLabTable.PutBoolean("WarrantyLabour", False)
            nDetId = nCode
        Else
            ' An existing row must first be positioned by the WOLAB_DETID index using the key
            ' "DETID:" plus the id. A failed find aborts the save with no write.
            If TWOLabTable.Find("DETID:" & nDetId, "WOLAB_DETID", False, False) = False Then
                MsgBox("Work Order " & cLabSpell.ToString & " Detail Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Work Order " & cLabSpell.ToString & " Detail Record")
                Exit Sub
            End If

            ' The row lock must succeed before any Put call. If another user holds it, the save
            ' stops here and nothing is written.
            If LockRecord(TWOLabTable, "Work Order Labour Record") = False Then
                MsgBox("Work Order " & cLabSpell.ToString & " Detail record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Work Order " & cLabSpell.ToString & " Detail Record")
                Exit Sub
            End If
        End If
        TWOLabTable.PutInt64("OrderNum", nWONum)
        TWOLabTable.PutString("LabNo", TxtLabNo.Text.ToString.Trim)
        TWOLabTable.PutString("Descript", TxtDesc.Text.ToString.Trim)
        TWOLabTable.PutDouble("Each", C1NEach.Value)
        TWOLabTable.PutDouble("Hours", C1NHours.Value)
        TWOLabTable.PutDouble("Price", C1NPrice.Value)
        TWOLabTable.PutDouble("LineTotal", C1NLineTotal.Value)
        TWOLabTable.PutDouble("Gst", C1NGST.Value)
        TWOLabTable.PutDouble("Pst", C1NPst.Value)
        TWOLabTable.PutDouble("PstAmt", C1NPstAmt.Value)
        TWOLabTable.PutDouble("OtherTax1", C1NOtherTax1.Value)
        TWOLabTable.PutDouble("OtherTax2", C1NOtherTax2.Value)
        TWOLabTable.PutDouble("OtherTax3", C1NOtherTax3.Value)
        TWOLabTable.PutDouble("OtherTax4", C1NOtherTax4.Value)
        TWOLabTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TWOLabTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        TWOLabTable.PutBoolean("ChgOtherTax1", ChkChgOtherTax1.Checked)
        TWOLabTable.PutBoolean("ChgOtherTax2", ChkChgOtherTax2.Checked)
        TWOLabTable.PutBoolean("ChgOtherTax3", ChkChgOtherTax3.Checked)
        TWOLabTable.PutBoolean("ChgOtherTax4", ChkChgOtherTax4.Checked)
        TWOLabTable.PutBoolean("SupYn", ChkSupYn.Checked)

        ' Blank start or end times are skipped, so the stored column keeps whatever value it
        ' already had.
        If C1DStartTime.ValueIsDbNull = False Then
            TWOLabTable.PutDateTime("StartTime", C1DStartTime.Value)
        End If

        If C1DEndTime.ValueIsDbNull = False Then
            TWOLabTable.PutDateTime("EndTime", C1DEndTime.Value)
        End If
        TWOLabTable.PutDateTime("WODate", dOldDate.Date)
        TWOLabTable.PutDouble("PstPer", nPstPer)
        TWOLabTable.PutDouble("GstPer", nGstPer)
        TWOLabTable.PutString("UserId", iUserId.ToString.Trim)
        ' The user id and current time are written on every save, new or edited.
        TWOLabTable.PutDateTime("ChgDate", Now())

        TWOLabTable.Post()
        ' The lock is released by the posted row's RowId, right after Post, so other users can
        ' edit the line.
        TWOLabTable.Unlock(TWOLabTable.CurrentRow.RowId)

        If TxtLabNo.Text.ToString.Trim.Length > 0 Then
            ' Parts are linked only when a labour code is entered. The message shows only when
            ' LabourPartToInvWo reports that it added parts.
            If LabourPartToInvWo(nWONum, TxtLabNo.Text.ToString, "WORKORDER") = True Then
                MsgBox("Parts linked to " & cLabSpell.ToString & " Rate Code added to Invoice.", MsgBoxStyle.Information, "Auto Parts Link from " & cLabSpell.ToString & " Rates Code")
            End If
        End If

        ' Totals are recalculated after the row is posted, so they include this line's new values.
        PostTots()

        ' Whether this save inserted a row is kept before lNewRec is cleared, because the hours
        ' step below depends on it.
        Dim lAddedRec As Boolean = lNewRec

        ' With lDisplay False, the grid handlers exit early, so the refresh in OpenDatabases does
        ' not load a record for each intermediate row move.
        lDisplay = False
        lNewRec = False

        OpenDatabases()

        lDisplay = True
        ' Display is re-enabled before HighlightRec. Moving the grid row then raises RowColChange
        ' and loads the saved line.
        HighlightRec(nCode)

        If lAddedRec = True Then
            lNewRec = False
            ' lNewRec is set True only for the BtnHours_Click call, so the hours form opens in ADD
            ' mode for the line just inserted.
            lNewRec = True
            If lOpenHours Then
                BtnHours_Click(sender, e)
            End If
            lNewRec = False
            BtnAdd.Focus()
        End If
        ' Both flags end in their normal state whichever branch ran.
        lNewRec = False
        lDisplay = True
    End Sub


    ''' <summary>
    ''' After a filter, the form shows the grid's current row. With no current row (Bookmark below
    ''' 0), nDetId 0 is loaded, clearing the fields.
    ''' </summary>
    Private Sub DbGWOLab_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGWOLab.AfterFilter

        If lDisplay = False Then
            Exit Sub
        End If

        If DbGWOLab.Bookmark < 0 Then
            nDetId = 0
            LoadWOLabRec()
            Exit Sub
        End If

        ' Column 4 of the grid holds the DetId. Val turns the cell text into the number
        ' LoadWOLabRec uses.
        nDetId = Val(DbGWOLab.Item(DbGWOLab.Bookmark, 4))
        LoadWOLabRec()

    End Sub

    ''' <summary>
    ''' Same steps as AfterFilter, so the fields follow whichever row is current after a sort.
    ''' </summary>
    Private Sub DbGWOLab_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGWOLab.AfterSort

        If lDisplay = False Then
            Exit Sub
        End If

        If DbGWOLab.Bookmark < 0 Then
            nDetId = 0
            LoadWOLabRec()
            Exit Sub
        End If

        nDetId = Val(DbGWOLab.Item(DbGWOLab.Bookmark, 4))
        LoadWOLabRec()
    End Sub

    Private Sub DbGWOLab_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGWOLab.ColMove
        ' Column moves and resizes only set lColChg; neither one reloads the record.
        lColChg = True
    End Sub

    Private Sub DbGWOLab_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGWOLab.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' Edits only when the preceding MouseUp landed on a data cell, so double-clicking a header or
    ''' scroll bar does nothing. The flag is cleared either way.
    ''' </summary>
    Private Sub DbGWOLab_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGWOLab.DoubleClick

        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If

        lDClick = False
    End Sub

    Private Sub DbGWOLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGWOLab.KeyDown

        ' Enter on the grid opens the current line for editing. The key is marked handled so the
        ' grid does not also act on it.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If

    End Sub

    Private Sub DbGWOLab_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGWOLab.MouseUp

        ' PointAt classifies the release point. Only AtDataArea arms lDClick for the DoubleClick
        ' handler, which relies on the MouseUp of the first click.
        If DbGWOLab.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If

    End Sub

    Private Sub DbGWOLab_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGWOLab.RowColChange

        ' No reload during first-time setup or while lDisplay is False, as during the refresh in
        ' BtnSave_Click.
        If lFirstTime = True Then
            Exit Sub
        End If

        If lDisplay = False Then
            Exit Sub
        End If

        Dim nOldRow As Integer

        Dim nCurrRow As Integer
        nOldRow = e.LastRow
        nCurrRow = DbGWOLab.Row

        ' A missing bookmark loads DetId 0 before the same-row check, so an emptied grid always
        ' clears the fields.
        If DbGWOLab.Bookmark < 0 Then
            nDetId = 0
            LoadWOLabRec()
            Exit Sub
        End If

        ' A change of column within the same row does not reload the record.
        If nCurrRow = nOldRow Then Exit Sub

        nDetId = Val(DbGWOLab.Item(DbGWOLab.Bookmark, 4))
        LoadWOLabRec()

    End Sub

    ''' <summary>
    ''' Moves the grid to the row whose column 4 equals nCode, scanning forward from the current row
    ''' and wrapping around.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim i As Integer
        Dim nTotalRecs As Integer
        Dim nStartRow As Integer

        nTotalRecs = DbGWOLab.Splits(0).Rows.Count()
        ' An empty grid is left alone; this also avoids Mod by zero below.
        If nTotalRecs <= 0 Then Exit Sub
        nStartRow = DbGWOLab.Row

        ' Example: 5 rows with the current row at 3. The scan checks 4, 0, 1, 2 and stops when it
        ' is back at 3. If no row matches, i ends at the start row and the selection is unchanged.
        i = (nStartRow + 1) Mod nTotalRecs

        While (i <> nStartRow)
            If Val(DbGWOLab.Item(i, 4).ToString) = nCode Then Exit While
            i = (i + 1) Mod nTotalRecs
        End While

        DbGWOLab.Row = i

    End Sub

    ''' <summary>
    ''' Each tax checkbox change recalculates the line, including changes made in code by
    ''' TxtLabNo_Validating.
    ''' </summary>
    Private Sub ChkChgPst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax2.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgGst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgGst.CheckedChanged

        ' The warning shows only when the user clears the box themselves (it has focus) and
        ' RetIsItUS is False. It is only informational, and the box stays cleared.
        If ChkChgGst.Checked = False AndAlso RetIsItUS() = False AndAlso ChkChgGst.Focused Then
            MsgBox(iGstText.ToString.Trim & " removed. Are you sure " & iGstText.ToString.Trim & " does not apply", MsgBoxStyle.Information, iGstText.ToString.Trim & " validation")
        End If
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax1.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax3.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgOtherTax4.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub C1NPrice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPrice.Validating

        ' A PST amount of 0 defaults to the full price before PstSetAmount and CalcTaxes run.
        If C1NPstAmt.Value = 0 Then
            C1NPstAmt.Value = C1NPrice.Value
        End If

        PstSetAmount()
        CalcTaxes()
    End Sub

    Private Sub C1NPst_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPst.Validating

        CalcTaxes()
    End Sub

    ''' <summary>
    ''' A change to Each resets the PST amount through PstSetAmount before taxes are recalculated.
    ''' </summary>
    Private Sub C1NEach_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NEach.Validating

        PstSetAmount()
        CalcTaxes()
    End Sub

    Private Sub C1NEach_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NEach.GotFocus
        Dim cTempData As String

        ' The code is brought to 20 characters through FillInSpace, the same way as in
        ' TxtLabNo_Validating. The price list is filled only when that code is found in LABOUR,
        ' but it is shown in every case.
        cTempData = TxtLabNo.Text.ToString.Trim.ToUpper
        If cTempData.ToString.Length > 0 Then
            cTempData = FillInSpace(cTempData.ToString, 20)
            If CheckIfRecordExists("LABOUR", "LABNO", "", "", cTempData.ToString, "", "") = True Then
                AddItemToPriceList("LABOUR", cTempData.ToString)
            End If
        End If
        C1LPrice.Visible = True
    End Sub

    Private Sub C1NHours_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NHours.Validating

        CalcTaxes()
    End Sub

    Private Sub C1NLineTotal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NLineTotal.Validating

        CalcTaxes()
    End Sub

    Private Sub TxtLabNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLabNo.DoubleClick

        LookLabNo()

    End Sub
    Private Sub TxtLabNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLabNo.KeyDown

        ' F5 opens the same lookup as a double-click. Handled stops the key from reaching the text
        ' box.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookLabNo()
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Checks the typed labour code against the LABOUR table. For a new line or a changed code, it
    ''' fills description, rate, hours, PST amount and tax flags from the matching row. An unknown
    ''' code is cleared and validation is cancelled, so focus stays on the code.
    ''' </summary>
    Private Sub TxtLabNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtLabNo.Validating
        Dim lOK As Boolean
        Dim cTempData As String

        Dim DtSet As DataSet
        Dim DtAdpt As VistaDBDataAdapter
        Dim cTabName As String
        Dim cSql As String

        Dim ReStart As Boolean

        cTempData = TxtLabNo.Text.ToString.Trim.ToUpper
        If cTempData.ToString.Length > 0 Then

            ' Codes shorter than 20 characters go through FillInSpace(…, 20) before the query. A
            ' longer code is used as entered.
            If cTempData.ToString.Length < 20 Then
                cTempData = FillInSpace(cTempData.ToString, 20)
            End If

            lOK = False

            DtSet = New DataSet
            cTabName = "LABOUR"
            cSql = "SELECT * FROM LABOUR WHERE LABNO = @LabNo"

            ReStart = True
            ' The query repeats while the user picks Retry on an error. Cancel disposes the set
            ' and cancels validation, leaving the fields unchanged.
            While ReStart

                Try
                    DtAdpt = New VistaDBDataAdapter()
                    DtAdpt.SelectCommand = New VistaDBCommand(cSql.ToString, TConn)
                    ' The code is passed as a parameter rather than built into the SQL text.
                    DtAdpt.SelectCommand.Parameters.AddWithValue("@LabNo", cTempData.ToString)
                    DtAdpt.Fill(DtSet, cTabName)
                    ReStart = False
                    DtAdpt.Dispose()

                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        DtSet.Dispose()
                        e.Cancel = True
                        Exit Sub
                    End If
                End Try
            End While

            For i = 0 To DtSet.Tables(cTabName).Rows.Count - 1
                lOK = True
                ' The defaults are applied only when the code differs from cOldLabNo or the line
                ' is new. Re-validating an unchanged code keeps the user's edits and only fills in
                ' a zero rate.
                If cOldLabNo.ToString.Trim <> cTempData.ToString.Trim Or lNewRec = True Then
                    ' lCalc is False while the fields are filled and is set True again just before
                    ' the single CalcTaxes call.
                    lCalc = False
                    If lShopSupplies = True Then
                        If DtSet.Tables(cTabName).Rows(i)("NOSUPYN") = True Then
                            ChkSupYn.Checked = False
                        Else
                            ChkSupYn.Checked = True
                        End If
                    End If
                    ' Hours from the code are used only when none have been entered, so typed
                    ' hours win.
                    If C1NHours.Value = 0 And DtSet.Tables(cTabName).Rows(i)("HOURS") > 0 Then
                        C1NHours.Value = DtSet.Tables(cTabName).Rows(i)("HOURS")
                    End If

                    ' Without OVERRIDETAX these checks can only turn flags on, never off. PST also
                    ' needs lInvPst.
                    If DtSet.Tables(cTabName).Rows(i)("CHGPST") = True And lInvPst Then
                        ChkChgPst.Checked = True
                    End If

                    If DtSet.Tables(cTabName).Rows(i)("CHGGST") = True Then
                        ChkChgGst.Checked = True
                    End If

                    If DtSet.Tables(cTabName).Rows(i)("CHGOTHERTAX1") = True Then
                        ChkChgOtherTax1.Checked = True
                    End If

                    If DtSet.Tables(cTabName).Rows(i)("CHGOTHERTAX2") = True Then
                        ChkChgOtherTax2.Checked = True
                    End If

                    If DtSet.Tables(cTabName).Rows(i)("CHGOTHERTAX3") = True Then
                        ChkChgOtherTax3.Checked = True
                    End If

                    If DtSet.Tables(cTabName).Rows(i)("CHGOTHERTAX4") = True Then
                        ChkChgOtherTax4.Checked = True
                    End If

                    TxtDesc.Text = DtSet.Tables(cTabName).Rows(i)("DESCRIPT").ToString.Trim
                    If lFleet Then
                        C1NEach.Value = DtSet.Tables(cTabName).Rows(i)("FLEETPRICE")
                        ' The PST amount is the hours times the per-hour amount, to 2 places.
                        ' Example: 2.5 hours × 40 = 100.00. Hours are 0 here when neither the user
                        ' nor the code set them.
                        C1NPstAmt.Value = System.Math.Round(C1NHours.Value * DtSet.Tables(cTabName).Rows(i)("FLEETPSTAMT"), 2)
                        ' For fleet pricing without override, PST and GST follow the fleet
                        ' defaults lFleetPST and lFleetGST instead.
                        If DtSet.Tables(cTabName).Rows(i)("OVERRIDETAX") = False Then
                            ChkChgPst.Checked = lFleetPST
                            ChkChgGst.Checked = lFleetGST
                        End If
                    Else
                        C1NEach.Value = DtSet.Tables(cTabName).Rows(i)("PRICE")
                        C1NPstAmt.Value = System.Math.Round(C1NHours.Value * DtSet.Tables(cTabName).Rows(i)("PSTAMT"), 2)
                    End If

                    ' With OVERRIDETAX, all six flags are copied exactly from the code, so this
                    ' can also clear flags set above.
                    If DtSet.Tables(cTabName).Rows(i)("OVERRIDETAX") = True Then
                        ChkChgPst.Checked = DtSet.Tables(cTabName).Rows(i)("CHGPST")
                        ChkChgGst.Checked = DtSet.Tables(cTabName).Rows(i)("CHGGST")

                        ChkChgOtherTax1.Checked = DtSet.Tables(cTabName).Rows(i)("CHGOTHERTAX1")
                        ChkChgOtherTax2.Checked = DtSet.Tables(cTabName).Rows(i)("CHGOTHERTAX2")
                        ChkChgOtherTax3.Checked = DtSet.Tables(cTabName).Rows(i)("CHGOTHERTAX3")
                        ChkChgOtherTax4.Checked = DtSet.Tables(cTabName).Rows(i)("CHGOTHERTAX4")

                    End If
                    ' The Pst field is reset for every code applied.
                    C1NPst.Value = 0
                    ' A code with a zero price falls back to the customer's labour rate when that
                    ' rate is positive.
                    If C1NEach.Value = 0 Then
                        If nCustLabRate > 0 Then
                            C1NEach.Value = nCustLabRate
                        End If
                    End If

                    lCalc = True
                    CalcTaxes()
                Else
                    If C1NEach.Value = 0 Then
                        If nCustLabRate > 0 Then
                            C1NEach.Value = nCustLabRate
                        End If
                    End If
                End If
            Next i

            DtSet.Dispose()

            ' If no row matched, the code is cleared and the customer rate fills Each when it is
            ' positive. PST status is rechecked and focus stays on the code field.
            If lOK = False Then
                MsgBox(cLabSpell.ToString & " Code NOT on file!", MsgBoxStyle.Critical, cLabSpell.ToString & " Code Validation")
                TxtLabNo.Clear()
                If nCustLabRate > 0 Then
                    C1NEach.Value = nCustLabRate
                End If
                CheckPstStat()
                e.Cancel = True
            End If
        Else
            CheckPstStat()
            ' With no code, hours entered and a zero rate, the customer rate is used and taxes are
            ' recalculated.
            If C1NHours.Value > 0 And C1NEach.Value = 0 Then
                If nCustLabRate > 0 Then
                    C1NEach.Value = nCustLabRate
                End If
                CalcTaxes()
            End If
        End If

        ' The caret moves to the end of the description so typing appends to the filled text.
        If TxtDesc.Text.ToString.Length > 0 Then
            TxtDesc.SelectionStart = TxtDesc.Text.ToString.Length
        End If

    End Sub

    Private Sub C1DEndTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DEndTime.Validating

        LblTime.ResetText()

        ' Both times present: start after end is rejected, the end time is blanked and focus
        ' stays. Otherwise the label shows the hours. Example: 8:00 to 10:30 is 150 minutes / 60 =
        ' 2.50.
        If C1DStartTime.ValueIsDbNull = False And C1DEndTime.ValueIsDbNull = False Then

            If C1DStartTime.Value > C1DEndTime.Value Then
                MsgBox("Error in Start and End Time!", MsgBoxStyle.Critical, "Start and End Time Validation")
                C1DEndTime.ValueIsDbNull = True
                e.Cancel = True
                Exit Sub
            End If

            LblTime.Text = Format((DateDiff(DateInterval.Minute, CDate(C1DStartTime.Value), CDate(C1DEndTime.Value)) / 60), "##,##0.00")
        Else
            ' Both blank is accepted silently. Only one set shows the error but does not cancel,
            ' so the user can move on.
            If C1DStartTime.ValueIsDbNull = True And C1DEndTime.ValueIsDbNull = True Then
                Exit Sub
            End If
            MsgBox("Error in Start and End Time!", MsgBoxStyle.Critical, "Start and End Time Validation")
        End If
    End Sub


    ''' <summary>
    ''' Opens hours entry for the current grid row, only when ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") allows it. A new
    ''' line opens in ADD mode. Hours and description are passed in, and the form is disposed after
    ''' it closes.
    ''' </summary>
    Private Sub BtnHours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHours.Click

        If DbGWOLab.Bookmark < 0 Then
            Exit Sub
        End If

        ' The DetId comes from grid column 4, so the hours attach to whichever row is current.
        ' After a save, HighlightRec must have moved there first.
        nDetId = Val(DbGWOLab.Item(DbGWOLab.Bookmark, 4))

        If ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") = True Then

            Dim lAddMode As Boolean = False
            Dim cHoursMode As String = cMode.ToString

            If lNewRec Then
                cHoursMode = "ADD"
                lAddMode = True
            End If

            Dim LabHoursForm As New EmpHours(0, nDetId, cHoursMode.ToString, lAddMode, C1NHours.Value, TxtDesc.Text.ToString, nWONum)
            BtnSet(False)
            LabHoursForm.ShowDialog(Me)
            LabHoursForm.Dispose()

        End If

    End Sub

    Private Sub C1NPstAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPstAmt.Validating

        ' The PST amount is kept between the price and itself. 0 becomes the price, and a value
        ' above the price is capped. Example: price 80 and amount 95 give 80.
        If C1NPstAmt.Value = 0 Then
            C1NPstAmt.Value = C1NPrice.Value

        End If

        If C1NPstAmt.Value > C1NPrice.Value Then
            C1NPstAmt.Value = C1NPrice.Value
        End If

        CalcTaxes()
    End Sub

    Private Sub C1NPstAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1NPstAmt.KeyDown

        ' Any key in the PST amount sets lUserPst, and the key is marked handled.
        lUserPst = True

        e.Handled = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Column 0 of the chosen price row becomes Each. Column 2 is a per-hour PST amount, multiplied
    ''' by Hours and rounded to 2 places, or used as-is when Hours is 0. The rate is noted as
    ''' calculated, so leaving the rate field keeps that taxable amount.
    ''' </summary>
    Private Sub C1LPrice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1LPrice.DoubleClick

        If C1LPrice.SelectedIndex >= 0 Then
            Dim nnPriceAmt As Double
            nnPriceAmt = Val(C1LPrice.GetItemText(C1LPrice.SelectedIndex, 0).ToString.Trim)
            C1NEach.Value = nnPriceAmt
            nOldRate = C1NEach.Value
            nnPriceAmt = Val(C1LPrice.GetItemText(C1LPrice.SelectedIndex, 2).ToString.Trim)
            If Not C1NHours.Value = 0 Then
                C1NPstAmt.Value = System.Math.Round(C1NHours.Value * nnPriceAmt, 2)
            Else
                C1NPstAmt.Value = nnPriceAmt
            End If
        End If

        ' Focus returns to Each even when no price row was selected.
        C1NEach.Focus()

    End Sub

    ''' <summary>
    ''' Focus on any field other than Each hides the price list shown by C1NEach_GotFocus.
    ''' </summary>
    Private Sub C1NGST_GotFocus(sender As Object, e As EventArgs) Handles C1NGST.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NHours_GotFocus(sender As Object, e As EventArgs) Handles C1NHours.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NLineTotal_GotFocus(sender As Object, e As EventArgs) Handles C1NLineTotal.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NOtherTax1_GotFocus(sender As Object, e As EventArgs) Handles C1NOtherTax1.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NOtherTax2_GotFocus(sender As Object, e As EventArgs) Handles C1NOtherTax2.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NOtherTax3_GotFocus(sender As Object, e As EventArgs) Handles C1NOtherTax3.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NOtherTax4_GotFocus(sender As Object, e As EventArgs) Handles C1NOtherTax4.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NPrice_GotFocus(sender As Object, e As EventArgs) Handles C1NPrice.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NPst_GotFocus(sender As Object, e As EventArgs) Handles C1NPst.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub C1NPstAmt_GotFocus(sender As Object, e As EventArgs) Handles C1NPstAmt.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub ChkChgGst_GotFocus(sender As Object, e As EventArgs) Handles ChkChgGst.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub ChkChgOtherTax1_GotFocus(sender As Object, e As EventArgs) Handles ChkChgOtherTax1.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub ChkChgOtherTax2_GotFocus(sender As Object, e As EventArgs) Handles ChkChgOtherTax2.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub ChkChgOtherTax3_GotFocus(sender As Object, e As EventArgs) Handles ChkChgOtherTax3.GotFocus
        SetListVisible(False)
    End Sub

    Private Sub ChkChgOtherTax4_GotFocus(sender As Object, e As EventArgs) Handles ChkChgOtherTax4.GotFocus
        SetListVisible(False)
    End Sub

End Class
