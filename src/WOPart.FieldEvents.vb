' Looks up part numbers and vendors entered on a work-order part form, and fills the price, cost,
' core, levy and tax fields from the part found. TxtPartNo_Validating reads the PARTS row and
' copies its values into the controls. The shared flags lNewRec, cOldPartNo, lFleet and cSetPrice
' decide whether prices are loaded silently or the user is asked first. The numeric boxes and tax
' checkboxes call CalcTaxes when they validate or change, so the totals follow each edit. Option
' Compare Text makes every string comparison here ignore case.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports System.ComponentModel
Imports VistaDB.Provider

Partial Public Class WOPart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blank text skips the lookup and lets focus leave. Otherwise the part number is upper-cased
    ''' and trimmed before the query runs, and e.Cancel is set when no row matches, which keeps
    ''' focus in the box.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim cPrtNo As String
        cPrtNo = TxtPartNo.Text.ToString.Trim.ToUpper
        If cPrtNo.ToString.Trim.Length > 0 Then
            ' The key is padded to 20 characters by SysFunc.FillInSpace, so the query parameter is
            ' the padded value, not the trimmed one.
            cPrtNo = SysFunc.FillInSpace(cPrtNo.ToString(), 20)
            Dim lOK As Boolean = False
            Dim ds As New DataSet
            Dim lTrans As Boolean = True

            Dim cMyStr As String = "SELECT * FROM PARTS WHERE PARTNO = @PARTNO"
            ' Each failed query shows the error and on Retry runs again, so the loop ends after a
            ' successful Fill; Cancel keeps focus in the box, as in InvPart.
            While lTrans
                Try
                    Using myAdapter As New VistaDBDataAdapter
                        Using myCmd As New VistaDBCommand(cMyStr.ToString, SysVar.TConn)
                            myCmd.Parameters.AddWithValue("@PARTNO", cPrtNo.ToString())
                            myAdapter.SelectCommand = myCmd
                            myAdapter.Fill(ds, "PARTS")
                            lTrans = False
                        End Using
                    End Using
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        e.Cancel = True : Exit Sub
                    End If
                End Try
            End While
            ' Each matching row is applied in turn, so with duplicate rows the last one's values
            ' remain. With no rows, lOK stays False.
            For i As Integer = 0 To ds.Tables("PARTS").Rows.Count - 1
                lOK = True
                ' lCalc stays False while the fields below are filled and becomes True only just
                ' before each CalcTaxes call in this loop.
                lCalc = False
                ' The pattern shows two decimals with group separators; for example, 1234.5 shows
                ' as "1,234.50" and 0 shows as "0.00".
                LblOnHand.Text = "Qty On Hand: " + Format(ds.Tables("PARTS").Rows(i).Item("QTY"), "###,###,##0.00")
                ' Only when SysVar.iLicCode equals this exact value is the factory part number
                ' added after two spaces.
                If SysVar.iLicCode = "J432GG65FG761268" Then
                    TxtDescript.Text = ds.Tables("PARTS").Rows(i).Item("DESCRIPT").ToString.Trim + "  " + ds.Tables("PARTS").Rows(i).Item("FACTPARTNO").ToString.Trim
                Else
                    TxtDescript.Text = ds.Tables("PARTS").Rows(i).Item("DESCRIPT").ToString.Trim
                End If
                ' A non-core part has its core quantity forced to 0 and disabled. A core part gets
                ' today's date if no return date is set, and takes COREPRICE as cost only while
                ' the cost is still 0, so a cost already entered is kept.
                lCorePart = ds.Tables("PARTS").Rows(i).Item("COREPART")
                If lCorePart = False Then
                    C1NCoreQty.Value = 0
                    C1NCoreQty.Enabled = False
                Else
                    C1NCoreQty.Enabled = True
                    If C1DRetDate.ValueIsDbNull Then
                        C1DRetDate.Value = Now.Date
                    End If
                    If C1NCost.Value = 0 Then
                        C1NCost.Value = ds.Tables("PARTS").Rows(i).Item("COREPRICE")
                    End If
                End If
                ' The comparisons read left to right as (old = new) = False, so this branch runs
                ' when the part number changed or the record is new. Example: old "abc" and new
                ' "ABC" on an existing line count as equal, so the Else branch runs.
                If cOldPartNo.ToString.Trim = cPrtNo.ToString.Trim = False Or lNewRec = True Then
                    ' These only turn checkboxes on and never clear them. PST also needs lInvPst.
                    ' OVERRIDETAX below can then set all six checkboxes exactly.
                    If ds.Tables("PARTS").Rows(i).Item("CHGPST") = True And lInvPst Then
                        ChkChgPst.Checked = True
                    End If
                    If ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX1") = True Then
                        ChkChgOtherTax1.Checked = True
                    End If
                    If ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX2") = True Then
                        ChkChgOtherTax2.Checked = True
                    End If
                    If ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX3") = True Then
                        ChkChgOtherTax3.Checked = True
                    End If
                    If ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX4") = True Then
                        ChkChgOtherTax4.Checked = True
                    End If

                    C1NLevyEach.Value = ds.Tables("PARTS").Rows(i).Item("LEVY")
                    ' The stored cost is refreshed only for a new record or a changed part.
                    nCost = ds.Tables("PARTS").Rows(i).Item("COST")
                    ' Fleet customers get FLEETPRICE. Unless the part overrides tax, the PST and
                    ' GST boxes take the fleet defaults lFleetPST and lFleetGST.
                    If lFleet Then
                        C1NEach.Value = ds.Tables("PARTS").Rows(i).Item("FLEETPRICE")
                        If ds.Tables("PARTS").Rows(i).Item("OVERRIDETAX") = False Then
                            ChkChgPst.Checked = lFleetPST
                            ChkChgGST.Checked = lFleetGST
                        End If
                    Else
                        C1NEach.Value = ds.Tables("PARTS").Rows(i).Item("PRICE")
                        ' With Option Compare Text these comparisons ignore case. Any value other
                        ' than "PRICE 2", "PRICE 3" or "FLEET" leaves the base PRICE.
                        If cSetPrice = "PRICE 2" Then
                            C1NEach.Value = ds.Tables("PARTS").Rows(i).Item("PRICE2")
                        End If
                        If cSetPrice = "PRICE 3" Then
                            C1NEach.Value = ds.Tables("PARTS").Rows(i).Item("PRICE3")
                        End If
                        If cSetPrice = "FLEET" Then
                            C1NEach.Value = ds.Tables("PARTS").Rows(i).Item("FLEETPRICE")
                        End If
                    End If
                    ' With OVERRIDETAX set, all six tax checkboxes copy the row's flags, both on
                    ' and off, and replace whatever was set above.
                    If ds.Tables("PARTS").Rows(i).Item("OVERRIDETAX") = True Then
                        ChkChgPst.Checked = ds.Tables("PARTS").Rows(i).Item("CHGPST")
                        ChkChgGST.Checked = ds.Tables("PARTS").Rows(i).Item("CHGGST")
                        ChkChgOtherTax1.Checked = ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX1")
                        ChkChgOtherTax2.Checked = ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX2")
                        ChkChgOtherTax3.Checked = ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX3")
                        ChkChgOtherTax4.Checked = ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX4")
                    End If
                    lCalc = True
                    CalcTaxes()
                Else
                    ' The same part on an existing line keeps its entered price unless it differs
                    ' from the inventory price and the user chooses to replace it.
                    lCalc = False
                    ' The entered price is captured before any prompt so it can be compared with
                    ' the inventory value.
                    Dim nTemp As Double = C1NEach.Value
                    ' On an existing line, a cSetPrice of "FLEET" also selects the fleet price, as
                    ' on a new line.
                    If lFleet Or cSetPrice = "FLEET" Then
                        If Not ds.Tables("PARTS").Rows(i).Item("FLEETPRICE") = nTemp Then
                            ' Answering No keeps the entered price.
                            If MsgBox("Inventory Item Selling price do not match Selling price entered. Change Price?", MsgBoxStyle.YesNo,
                                      "Selling Price") = MsgBoxResult.Yes Then
                                C1NEach.Value = ds.Tables("PARTS").Rows(i).Item("FLEETPRICE")
                                If ds.Tables("PARTS").Rows(i).Item("OVERRIDETAX") = False Then
                                    ChkChgPst.Checked = lFleetPST
                                    ChkChgGST.Checked = lFleetGST
                                End If
                            End If
                        End If
                    Else
                        ' "FLEET" is handled by the branch above, so here only PRICE, PRICE2 or
                        ' PRICE3 is chosen. Example: cSetPrice "price 2", PRICE2 12.50 and 10.00
                        ' entered give a prompt; Yes sets 12.50.
                        Dim nPrice As Double = ds.Tables("PARTS").Rows(i).Item("PRICE")
                        If cSetPrice = "PRICE 2" Then
                            nPrice = ds.Tables("PARTS").Rows(i).Item("PRICE2")
                        End If
                        If cSetPrice = "PRICE 3" Then
                            nPrice = ds.Tables("PARTS").Rows(i).Item("PRICE3")
                        End If
                        If nPrice <> nTemp Then
                            If MsgBox("Inventory Item Selling price do not match Selling price entered. Change Price?", MsgBoxStyle.YesNo,
                                     "Selling Price") = MsgBoxResult.Yes Then
                                C1NEach.Value = nPrice
                            End If
                        End If
                    End If
                    If ds.Tables("PARTS").Rows(i).Item("OVERRIDETAX") = True Then
                        ChkChgPst.Checked = ds.Tables("PARTS").Rows(i).Item("CHGPST")
                        ChkChgGST.Checked = ds.Tables("PARTS").Rows(i).Item("CHGGST")
                        ChkChgOtherTax1.Checked = ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX1")
                        ChkChgOtherTax2.Checked = ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX2")
                        ChkChgOtherTax3.Checked = ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX3")
                        ChkChgOtherTax4.Checked = ds.Tables("PARTS").Rows(i).Item("CHGOTHERTAX4")
                    End If
                    ' The levy is always reloaded from the row, with no prompt, even when the user
                    ' keeps the entered price.
                    C1NLevyEach.Value = ds.Tables("PARTS").Rows(i).Item("LEVY")
                    lCalc = True
                    CalcTaxes()
                End If
                ' Storing the quantity in a Long rounds any fraction before the stock check.
                Dim nQty As Long = C1NQty.Value
                ' The warning only informs and never cancels, and a zero quantity skips it.
                ' Example: QTY 10, quantity 4, REORDQTY 6 gives 6 <= 6, so the message shows.
                If ds.Tables("PARTS").Rows(i).Item("REORDER") = True And nQty <> 0 Then
                    If ds.Tables("PARTS").Rows(i).Item("QTY") - nQty <= ds.Tables("PARTS").Rows(i).Item("REORDQTY") Then
                        MsgBox("Quantity in Stock is less then or will be less then Reorder Quantity after this selection.",
                               MsgBoxStyle.Information, "Parts Quantity Check")
                    End If
                End If
            Next
            ' The box is cleared, the on-hand label is reset and e.Cancel is set, so the user must
            ' enter a valid part or leave the box blank.
            If lOK = False Then
                MsgBox("Parts Code NOT on file!", MsgBoxStyle.Critical, "Parts Code Validation")
                TxtPartNo.Text = ""
                LblOnHand.Text = "Qty On Hand: 0"
                e.Cancel = True
            End If
        End If
        ' This runs even when the part box was blank, and places the caret at the end of any
        ' description.
        If TxtDescript.Text.ToString.Length > 0 Then
            TxtDescript.SelectionStart = TxtDescript.Text.ToString.Length
        End If
    End Sub

    ''' <summary>
    ''' Validating fires before focus leaves, so the totals already reflect the new price when the
    ''' next field gets focus.
    ''' </summary>
    Private Sub C1NEach_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
    C1NEach.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NGST_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
    C1NGST.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NPrice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
    C1NPrice.Validating
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Any key pressed in the PST box sets lUserPst, marking the tax as user-entered.
    ''' </summary>
    Private Sub C1NPst_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles C1NPst.KeyDown
        e.Handled = True
        lUserPst = True
    End Sub

    ''' <summary>
    ''' The recalculation waits until Validated, which fires only after the value has passed
    ''' validation.
    ''' </summary>
    Private Sub C1NPst_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1NPst.Validated
        CalcTaxes()
    End Sub

    Private Sub C1NQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
    C1NQty.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NLevyEach_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
    C1NLevyEach.Validating
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' The warning shows only outside the US (per SysFunc.RetIsItUS) and only when the checkbox has
    ''' focus, so changes made by the part lookup stay silent. It informs but does not re-check the
    ''' box.
    ''' </summary>
    Private Sub ChkChgGST_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ChkChgGST.CheckedChanged
        If ChkChgGST.Checked = False Then
            If SysFunc.RetIsItUS() = False AndAlso ChkChgGST.Focused Then
                MsgBox(SysVar.iGstText.ToString.Trim + " removed. Are you sure " + SysVar.iGstText.ToString.Trim + " does not apply", MsgBoxStyle.Information,
                       SysVar.iGstText.ToString.Trim + " validation")
            End If
        End If
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' These checkboxes also change during the part lookup, so CalcTaxes can run several times in
    ''' one TxtPartNo_Validating.
    ''' </summary>
    Private Sub ChkChgOtherTax1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ChkChgOtherTax1.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ChkChgOtherTax3.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ChkChgOtherTax4.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgOtherTax2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    ChkChgOtherTax2.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub ChkChgPst_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' A double-click and F5 in TxtVendor both open LookVendor.
    ''' </summary>
    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
    TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' The padded code is looked up by its NAME in the VENDOR table. An unknown code shows a
    ''' message and clears the box, and a blank code only shows a message. Neither case sets
    ''' e.Cancel, so focus still leaves.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
    TxtVendor.Validating
        Dim cVend As String
        cVend = TxtVendor.Text.ToString.Trim.ToUpper
        If cVend.ToString.Trim.Length > 0 Then
            cVend = SysFunc.FillInSpace(cVend.ToString(), 20)
            Dim cTemp As String = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cVend.ToString(), "NAME", "").ToString.Trim
            If cTemp.ToString.Trim.Length > 0 Then
                LblVendor.Text = cTemp.ToString.Trim
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
            End If
        Else
            MsgBox("Blank Vendor Code. Enter valid Vendor Code", MsgBoxStyle.Critical, "Vendor Code Validation")
        End If
    End Sub

    ''' <summary>
    ''' Column 7 shows the row's position plus one, so the first row displays "1" whatever the bound
    ''' value is.
    ''' </summary>
    Private Sub DbGWOPart_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGWOPart.FormatText
        If e.ColIndex = 7 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
