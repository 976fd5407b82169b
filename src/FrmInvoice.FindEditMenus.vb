' Runs the invoice window's find and edit menus, its load, show and close events, and a helper
' that totals fees for an invoice. Option Compare Text makes every = and <> string test here
' ignore case, so tests such as TRANSTYPE = "P" or status "OPEN" match any letter case. Most menu
' handlers read the invoice number from LblInvoice and call SetInvoicePosition to move
' SysVar.TInvoiceTable onto that record, reloading the screen through LoadInvRec when needed. They
' then open a modal dialog. Dialogs pass results back through SysVar fields such as iInvoiceNum,
' iRetData and iRetOpen rather than through return values.
Option Compare Text
Imports VistaDB.Provider

Partial Public Class FrmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills aTot(1) to aTot(4) for one invoice and returns the same array. Slots 2 to 4 each get
    ''' one of a payment's three fee totals, scaled by the share of its cash receipt that the
    ''' payment covers. Slot 1 is zeroed first, so it ends as the sum of slots 2 to 4. The array
    ''' needs indexes 1 to 4, and index 0 is left as it was passed.
    ''' </summary>
    Private Function TotalFeesInv(ByVal aTot As Array, ByVal nInvoice As Int64) As Array
        'variables for this are set 
        Dim lOpen As Boolean = True
        Dim ds As New DataSet
        ' The invoice number goes in as the @INVOICE parameter instead of being joined into the
        ' SQL text.
        Dim cSQLString As String = "SELECT TRANSNO, TRANSTYPE, INVOICE, TOTAL FROM TRANS WHERE INVOICE = @INVOICE"

        ' The query is retried until the fill succeeds or the user cancels. Each failure shows the
        ' error and, on Retry, tries again; on Cancel the totals are worked out from no rows.
        While lOpen = True
            Try
                Dim da As New VistaDBDataAdapter
                Dim cmd As New VistaDBCommand(cSQLString.ToString, SysVar.TConn)
                cmd.Parameters.AddWithValue("@INVOICE", nInvoice)
                da.SelectCommand = cmd
                da.Fill(ds, "TRANS")
                lOpen = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message(), vbCritical + vbRetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOpen = False
                    ' Adding an empty TRANS table lets the row loop below run zero times instead
                    ' of failing on a missing table.
                    If Not ds.Tables.Contains("TRANS") Then ds.Tables.Add("TRANS")
                End If
            End Try
        End While
        Dim nTransNo As Int64
        ' Index 0 is never read here, and slots 1 to 3 hold the fee totals for the current
        ' payment.
        Dim nFeeGross(0 To 3) As Double
        Dim nCommAmount As Double
        Dim nPercgross As Double
        Dim ii As Integer
        For ii = 1 To 3
            nFeeGross(ii) = 0.0
        Next ii

        'setting array to blank
        For ii = 1 To 4
            ' Slot 1 is cleared too, so the += at the end gives only the sum of slots 2 to 4 and
            ' never adds to a value that was passed in.
            aTot(ii) = 0
        Next ii
        'need to cycle through transactions
        For ii = 0 To ds.Tables("TRANS").Rows.Count - 1
            ' Only rows of type P are counted, and under Option Compare Text a lower-case p
            ' matches as well.
            If ds.Tables("TRANS").Rows(ii)("TRANSTYPE").ToString().Trim() = "P" Then

                ' TRANSNO links the payment to its fee records and its cash receipt in the two
                ' DBFOpen lookups below.
                nTransNo = ds.Tables("TRANS").Rows(ii)("TRANSNO")

                'create total fees in array
                nFeeGross = DBFOpen.ReturnFeeTotalByTrans(nTransNo, "AR", nFeeGross)

                ' A payment whose first fee total is zero or less adds nothing, not even its
                ' second or third fee totals.
                If nFeeGross(1) > 0 Then

                    'Need to tie cash transaction for total amount 
                    Dim nNetcash As Double = DBFOpen.ReturnDoubleFromInt64Sch("CASH", "TRANSNO", nTransNo, "AMOUNT")

                    ' This is the payment's share of its cash receipt. TOTAL is negated, so a
                    ' TOTAL of -50 against a cash AMOUNT of 200 gives 0.25.
                    Dim nPercent As Double = CDbl(ds.Tables("TRANS").Rows(ii)("TOTAL") * -1) / nNetcash

                    'comm gross 
                    nCommAmount = nPercent * nFeeGross(1)
                    ' For example, a share of 0.25 and a first fee total of 40 add 10.00 here. The
                    ' running total is rounded to cents after each payment, so rounding happens
                    ' once per row and not once at the end.
                    aTot(2) = aTot(2) + nCommAmount
                    aTot(2) = System.Math.Round(aTot(2), 2)

                    'warranty repair part 
                    If nFeeGross(2) > 0 Then
                        'convert fees to customer
                        nPercgross = nPercent * nFeeGross(2)
                        aTot(3) = aTot(3) + nPercgross
                    End If
                    If nFeeGross(3) > 0 Then
                        'convert fees to customer
                        nPercgross = nPercent * nFeeGross(3)
                        aTot(4) = aTot(4) + nPercgross
                    End If
                    ' Slots 3 and 4 are rounded to cents after every counted payment, even when
                    ' that payment added nothing to them.
                    aTot(3) = System.Math.Round(aTot(3), 2)
                    aTot(4) = System.Math.Round(aTot(4), 2)

                End If

            End If
        Next ii

        ' With slots 2, 3 and 4 at 10.00, 3.50 and 1.25, slot 1 becomes 14.75.
        aTot(1) += aTot(2) + aTot(3) + aTot(4)
        aTot(1) = System.Math.Round(aTot(1), 2)
        ds.Dispose()
        Return aTot

    End Function
    ''' <summary>
    ''' Moves the invoice table onto invoice nInv through the INVOICE_INVOICE index and refreshes
    ''' the screen. With lMust True the record is always reloaded. Otherwise it is reloaded only
    ''' when the stored Void flag or InvStat differs from the lVoid and cInvStat the caller read off
    ''' the screen, so a status changed elsewhere is picked up. If the invoice is not found, nothing
    ''' is loaded and the screen keeps what it shows.
    ''' </summary>
    Private Sub SetInvoicePosition(ByVal nInv As Int64, ByVal lVoid As Boolean, ByVal cInvStat As String, ByVal lMust As Boolean)
        'nInvoice is Invoice Number 
        'lVoid is set to Void from Invoice Master File 
        'cInvStat is set to store value 'OPEN, CLOSED  
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) Then
            If lMust = True Then
                LoadInvRec()
            Else
                ' Option Compare Text already makes <> ignore case, so the ToUpper calls do not
                ' change the result.
                If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "Void") <> lVoid Or DBFOpen.GetStrData(SysVar.TInvoiceTable, "InvStat").ToString.Trim.ToString.ToUpper <> cInvStat.ToString.Trim.ToUpper Then
                    LoadInvRec()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the displayed invoice and, if it is still OPEN, offers to close it by clicking the
    ''' close-invoice menu item. When SysVar.iLicCode equals the fixed code, the question is asked
    ''' only if lMsg is True. For any other code it is asked whatever lMsg is. Answering No leaves
    ''' the invoice open, and the caller carries on.
    ''' </summary>
    Private Sub CheckPostInv(lMsg As Boolean)
        Dim nInvoice As Int64
        nInvoice = Val(LblInvoice.Text.ToString)
        ' Passing False reloads only if the stored void flag or status no longer matches the
        ' labels, so the OPEN test below sees current data.
        SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
            If SysVar.iLicCode.ToString().Trim() = "LICENSE-CODE-PLACEHOLDER" Then
                If lMsg = True Then
                    If MsgBox("Close Invoice before Moving to Next Invoice?", vbYesNo, "Close and Post Open Invoice") = vbYes Then
                        MnuInvStatusCloseDisplayedInvoice.PerformClick()
                        Return

                    End If
                End If
            Else
                If MsgBox("Close Invoice before Moving to Next Invoice?", vbYesNo, "Close and Post Open Invoice") = vbYes Then
                    MnuInvStatusCloseDisplayedInvoice.PerformClick()
                    Return

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clearing Cancel lets the close go ahead.
    ''' </summary>
    Private Sub FrmInvoice_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = False
    End Sub
    ''' <summary>
    ''' Resets the index name, start invoice and labour spelling kept by the form, then forces a
    ''' garbage collection.
    ''' </summary>
    Private Sub FrmInvoice_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cIndex = Nothing
        nStartInv = 0
        cLabSpell = Nothing
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Positions the invoice table, shows the first record, and switches captions to US spelling
    ''' when SysFunc.RetIsItUS is True. It then sets the discount menu text from SYSVALUE. An
    ''' nStartInv above zero opens that invoice, and zero or less opens the last record in index
    ''' order.
    ''' </summary>
    Private Sub FrmInvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ds As New DataSet
        Dim cSQLString As String
        Dim ii As Int32
        Dim lPartsDiscount As Boolean
        Dim lLabourDiscount As Boolean
        ' cIndex must be set before ActiveIndex below and before FrmInvoice_Shown, which reads it
        ' again.
        cIndex = "INVOICE_INVOICE"
        SysVar.iDispArList = True
        SysVar.TInvoiceTable.ActiveIndex = cIndex.ToString()
        If nStartInv > 0 Then
            SysVar.TInvoiceTable.Find("INVOICE:" & nStartInv, "INVOICE_INVOICE", False, False)
        Else
            SysVar.TInvoiceTable.Last()
        End If
        LoadInvRec()
        cLabSpell = "Labour"
        ' cLabSpell is used later in message titles and in the discount menu text, so it must be
        ' assigned before the SYSVALUE block.
        If SysFunc.RetIsItUS() = True Then
            cLabSpell = "Labor"
            LblLabourCap.Text = "Labor:"
            MnuInvLabour.Text = "&Labor"
            MnuInvEditInvoiceLabourDetail.Text = "Invoice &Labor Detail"
            MnuInvFindSearchByLabourCode.Text = "Search Invoice by &Labor Code"
            MnuInvViewLabourDetail.Text = "Labor Detail"
            TSLabour.Text = "Labor"
            TSLabour.ToolTipText = "Invoice Labor"
        End If
        'get system set defaults 
        Dim lOpen As Boolean = True
        ' This retries the same way as in TotalFeesInv, and loading does not continue until
        ' SYSVALUE is read or the user cancels.
        While lOpen = True
            cSQLString = "SELECT PARTSDISCOUNT, LABOURDISCOUNT FROM SYSVALUE"
            Try
                Dim da As New VistaDBDataAdapter
                da.SelectCommand = New VistaDBCommand(cSQLString.ToString, SysVar.TConn)
                da.Fill(ds, "SYSVALUE")
                lOpen = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message(), vbCritical + vbRetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOpen = False
                    ' An empty SYSVALUE table lets the flag loop below run zero times, which
                    ' leaves both discounts False.
                    If Not ds.Tables.Contains("SYSVALUE") Then ds.Tables.Add("SYSVALUE")
                End If
            End Try
        End While
        lPartsDiscount = False
        lLabourDiscount = False
        ' Each row overwrites both flags, so with several SYSVALUE rows the last one wins, and
        ' with none both stay False.
        For ii = 0 To ds.Tables("SYSVALUE").Rows.Count - 1
            lPartsDiscount = ds.Tables("SYSVALUE").Rows(ii)("PARTSDISCOUNT")
            lLabourDiscount = ds.Tables("SYSVALUE").Rows(ii)("LABOURDISCOUNT")
        Next ii
        ds.Dispose()
        'need to change menu item 
        If lLabourDiscount = True And lPartsDiscount = True Then
            ' For example, both flags True on a US system give "&Discount on Labor and Parts".
            ' With only one flag True the matching single text is used, and with neither the menu
            ' keeps the text it already had.
            MnuInvEditDiscount.Text = "&Discount on " & cLabSpell.ToString & " and Parts"
        Else
            If lLabourDiscount = True Then
                MnuInvEditDiscount.Text = "&Discount on " & cLabSpell.ToString
            End If
            If lPartsDiscount = True Then
                MnuInvEditDiscount.Text = "&Discount on Parts"
            End If
        End If
        ' Lets menu items that do not fit move into the strip's overflow drop-down.
        MSInvMenu.CanOverflow = True

    End Sub
    ''' <summary>
    ''' Repeats the positioning and reload from Load once the window is visible. This runs inside a
    ''' Try, so a failure shows a message instead of escaping the event, and the cursor is then set
    ''' back to the default.
    ''' </summary>
    Private Sub FrmInvoice_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'need to decide on search option 
        Try
            SysVar.TInvoiceTable.ActiveIndex = cIndex.ToString()
            If nStartInv > 0 Then
                SysVar.TInvoiceTable.Find("INVOICE:" & nStartInv, "INVOICE_INVOICE", False, False)
            Else
                SysVar.TInvoiceTable.Last()
            End If

            LoadInvRec()
        Catch ex As Exception
            MsgBox(ex.Message(), vbOKOnly + vbCritical, "Invoice Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Each of these three check-box handlers cancels its Validating event, so focus stays on the
    ''' check box whenever validation runs for it.
    ''' </summary>
    Private Sub ChkSupYn_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ChkSupYn.Validating
        e.Cancel = True
    End Sub
    Private Sub ChkAcct_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ChkAcct.Validating
        e.Cancel = True
    End Sub
    Private Sub ChkChgPst_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ChkChgPst.Validating
        e.Cancel = True

    End Sub
    Private Sub FrmInv_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Opens the full invoice search with the current invoice and index. SysVar.iInvoiceNum is
    ''' cleared first, so a Cancel, or an OK without a choice, leaves zero and the screen stays
    ''' where it is. A positive number forces a move and reload, and SysVar.iRetData becomes cIndex,
    ''' which the next full search receives.
    ''' </summary>
    Private Sub MnuInvFindInvSch_Click(sender As Object, e As EventArgs) Handles MnuInvFindInvSch.Click
        ' search by invoice
        'get the current invoice screen displayed
        Dim nInvoice As Int64
        nInvoice = Val(LblInvoice.Text.ToString)
        ' This runs before the dialog so an open invoice can be offered for closing while it is
        ' still on screen. With False and the fixed licence code, no question is asked.
        CheckPostInv(False)
        SysVar.iInvoiceNum = 0
        Dim frm = New SchInv(nInvoice, cIndex.ToString)
        If frm.ShowDialog(Me) = DialogResult.OK Then
            nInvoice = SysVar.iInvoiceNum
            If nInvoice > 0 Then
                'need to be on record 
                SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                cIndex = SysVar.iRetData.ToString
            End If
        End If
        frm.Dispose()

    End Sub
    ''' <summary>
    ''' Follows the full-search pattern but neither clears SysVar.iInvoiceNum nor tests it for zero.
    ''' On OK, whatever number it holds is looked up and reloaded.
    ''' </summary>
    Private Sub MnuInvFindQuickSearch_Click(sender As Object, e As EventArgs) Handles MnuInvFindQuickSearch.Click
        'get the current invoice screen displayed
        Dim nInvoice As Int64
        nInvoice = Val(LblInvoice.Text.ToString)
        CheckPostInv(False)
        Dim frm = New SchQInv(nInvoice)
        If frm.ShowDialog(Me) = DialogResult.OK Then
            nInvoice = SysVar.iInvoiceNum
            SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same flow as the quick search, with SchInvDet choosing the invoice.
    ''' </summary>
    Private Sub MnuInvFindSearchByDetail_Click(sender As Object, e As EventArgs) Handles MnuInvFindSearchByDetail.Click
        'get the current invoice screen displayed
        Dim nInvoice As Int64
        nInvoice = Val(LblInvoice.Text.ToString)
        CheckPostInv(False)
        Dim frm = New SchInvDet(nInvoice)
        If frm.ShowDialog(Me) = DialogResult.OK Then
            nInvoice = SysVar.iInvoiceNum
            SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
        End If
        frm.Dispose()
    End Sub
    Private Sub MnuInvFindSearchByLabourCode_Click(sender As Object, e As EventArgs) Handles MnuInvFindSearchByLabourCode.Click
        'get the current invoice screen displayed
        Dim nInvoice As Int64
        nInvoice = Val(LblInvoice.Text.ToString)
        CheckPostInv(False)
        Dim frm = New SchInvLabCode(nInvoice)
        If frm.ShowDialog(Me) = DialogResult.OK Then
            nInvoice = SysVar.iInvoiceNum
            SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
        End If
        frm.Dispose()
    End Sub
    Private Sub MnuInvFindSearchByPartCode_Click(sender As Object, e As EventArgs) Handles MnuInvFindSearchByPartCode.Click
        'get the current invoice screen displayed
        Dim nInvoice As Int64
        nInvoice = Val(LblInvoice.Text.ToString)
        CheckPostInv(False)
        Dim frm = New SchInvPart(nInvoice)
        If frm.ShowDialog(Me) = DialogResult.OK Then
            nInvoice = SysVar.iInvoiceNum
            SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
        End If
        frm.Dispose()
    End Sub

    Private Sub MnuInvFindSearchByWarranty_Click(sender As Object, e As EventArgs) Handles MnuInvFindSearchByWarranty.Click
        'get the current invoice screen displayed
        Dim nInvoice As Int64
        nInvoice = Val(LblInvoice.Text.ToString)
        CheckPostInv(False)
        Dim frm = New SchInvWarranty(nInvoice)
        If frm.ShowDialog(Me) = DialogResult.OK Then
            nInvoice = SysVar.iInvoiceNum
            SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
        End If
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Needs write access to invoice maintenance. An unlicensed system with more than 20 invoice
    ''' rows, meaning 21 or more, is stopped: a message, a web page and the licence key dialog are
    ''' shown, and no invoice is created. Otherwise InvHead runs in ADD mode with invoice 0, and on
    ''' OK the new number it leaves in SysVar.iInvoiceNum is found and loaded.
    ''' </summary>
    Private Sub MnuInvNew_Click(sender As Object, e As EventArgs) Handles MnuInvNew.Click

        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
            If SysVar.iLicense = False Then
                If SysVar.TInvoiceTable.RowCount > 20 Then
                    MsgBox("Truck Repair Shop Invoicing System Maximum Invoice reached.  DEMO SYSTEM.  Please Register system with DorvoLor Ltd.", vbOKOnly + vbCritical, "License Required")
                    Process.Start("http://www.daldatro.com")
                    Cursor.Current = Cursors.WaitCursor
                    Dim MyLic = New LicKey
                    MyLic.ShowDialog(Me)
                    MyLic.Dispose()
                    Cursor.Current = Cursors.Default
                    Return
                End If
            End If
            ' Cleared before the dialog so that a number from an earlier search is not taken as
            ' the new invoice.
            SysVar.iInvoiceNum = 0
            CheckPostInv(False)
            Dim frm = New InvHead(0, "ADD")
            If frm.ShowDialog(Me) = DialogResult.OK Then
                SetInvoicePosition(SysVar.iInvoiceNum, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
            End If

            frm.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Opens the header of the shown invoice in EDIT mode, or in VIEW mode once it is CLOSED, and
    ''' refuses a void invoice. A zero or unreadable invoice number, for which Val returns 0, does
    ''' nothing.
    ''' </summary>
    Private Sub MnuInvEditInvoiceHeader_Click(sender As Object, e As EventArgs) Handles MnuInvEditInvoiceHeader.Click
        'need to send invoice through to forms

        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
            Dim nInvoice As Int64
            Dim cMode As String
            nInvoice = Val(LblInvoice.Text.ToString)
            cMode = "EDIT"
            If nInvoice > 0 Then
                ' Refreshes first so the CLOSED and void tests use the stored status rather than a
                ' stale screen.
                SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
                If LblPosted.Text.ToString.Trim.ToUpper = "CLOSED" Then
                    cMode = "VIEW"
                End If
                If LblVoid.Visible = True Then
                    MsgBox("Void Invoice - No Detail", vbOKOnly + vbCritical, "Invoice Header")

                Else
                    Dim frm = New InvHead(nInvoice, cMode.ToString)
                    If frm.ShowDialog(Me) = DialogResult.OK Then
                        SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                    End If
                    frm.Dispose()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the header handler, this runs the refresh and the closed and void checks before the
    ''' access check, so a void invoice is reported even to a user without write access.
    ''' </summary>
    Private Sub MnuInvEditInvoicePartsDetail_Click(sender As Object, e As EventArgs) Handles MnuInvEditInvoicePartsDetail.Click
        'need to allow for parts or parts and labour 
        Dim nInvoice As Int64
        Dim cMode As String
        nInvoice = Val(LblInvoice.Text.ToString)

        cMode = "EDIT"
        SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblPosted.Text.ToString.Trim.ToUpper = "CLOSED" Then
            cMode = "VIEW"
        End If
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail", vbOKOnly + vbCritical, "Parts Detail")
            Return
        End If

        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then

            ' Nothing in this method clears SysVar.iRetOpen, so the loop keeps alternating the
            ' parts and labour dialogs until one of them leaves it False. The labour dialog is
            ' skipped when the parts dialog has already cleared it.
            SysVar.iRetOpen = True
            While SysVar.iRetOpen = True
                ' cMode stays VIEW for the whole loop on a closed invoice, so every pass opens
                ' read-only.
                Dim frm = New InvPart(nInvoice, cMode) 'no service call 
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                End If
                frm.Dispose()
                If SysVar.iRetOpen = True Then
                    'open up labour
                    Dim frm2 = New InvLab(nInvoice, cMode)
                    If frm2.ShowDialog(Me) = DialogResult.OK Then
                        SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                    End If
                    frm2.Dispose()
                End If
            End While

        End If
    End Sub
    ''' <summary>
    ''' Mirrors the parts handler, with labour opened first and parts second in the loop.
    ''' </summary>
    Private Sub MnuInvEditInvoiceLabourDetail_Click(sender As Object, e As EventArgs) Handles MnuInvEditInvoiceLabourDetail.Click
        'need to send invoice through to forms
        Dim nInvoice As Int64
        Dim cMode As String
        nInvoice = Val(LblInvoice.Text.ToString)

        cMode = "EDIT"

        SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblPosted.Text.ToString.Trim.ToUpper = "CLOSED" Then
            cMode = "VIEW"
        End If
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail", vbOKOnly + vbCritical, cLabSpell.ToString & " Detail")
            Return
        End If

        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
            SysVar.iRetOpen = True
            While SysVar.iRetOpen = True
                Dim frm2 = New InvLab(nInvoice, cMode.ToString)
                If frm2.ShowDialog(Me) = DialogResult.OK Then
                    SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                End If
                frm2.Dispose()
                If SysVar.iRetOpen = True Then
                    'open up parts 
                    Dim frm = New InvPart(nInvoice, cMode) 'no service call 
                    If frm.ShowDialog(Me) = DialogResult.OK Then
                        SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                    End If
                    frm.Dispose()
                End If
            End While

        End If
    End Sub
    ''' <summary>
    ''' Opens a single service-call dialog with the same EDIT or VIEW choice and void check, and no
    ''' loop.
    ''' </summary>
    Private Sub MnuInvEditInvoiceServiceCall_Click(sender As Object, e As EventArgs) Handles MnuInvEditInvoiceServiceCall.Click

        'need to send invoice through to forms
        Dim nInvoice As Int64
        Dim cMode As String
        nInvoice = Val(LblInvoice.Text.ToString)

        cMode = "EDIT"

        SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblPosted.Text.ToString.Trim.ToUpper = "CLOSED" Then
            cMode = "VIEW"
        End If
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail", vbOKOnly + vbCritical, cLabSpell.ToString & " Detail")
            Return
        End If

        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then

            Dim frm2 = New InvServiceCall(nInvoice, cMode.ToString)
            If frm2.ShowDialog(Me) = DialogResult.OK Then
                SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
            End If
            frm2.Dispose()


        End If
    End Sub
    ''' <summary>
    ''' Unlike the detail editors, this refuses a closed invoice outright instead of opening it in
    ''' VIEW mode. A manual amount is allowed only while ChkSupYn, the automatic-calculation box, is
    ''' unchecked.
    ''' </summary>
    Private Sub MnuInvEditShopSupplies_Click(sender As Object, e As EventArgs) Handles MnuInvEditShopSupplies.Click
        'get sup calculation include Y or N 
        'if y then tell user it is computed under sysvalues default 
        'if N then tell user to enter amount 
        Dim nInvoice As Int64
        Dim cMode As String
        nInvoice = Val(LblInvoice.Text.ToString)

        cMode = "EDIT"

        SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblPosted.Text.ToString.Trim.ToUpper = "CLOSED" Then
            MsgBox("Invoice Closed and Posted - Cannot Enter Shop Supplies amount on Closed and Posted Invoice", vbOKOnly + vbCritical, "Enter Shop Supplies Amount")
            Return
        End If
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail", vbOKOnly + vbCritical, "Shop Supplies")
            Return
        End If
        'now we need to find out if checked.
        If ChkSupYn.Checked = True Then
            MsgBox("Automatic calculation of Shop Supplies CHECKED. Remove Check Mark to enter Shop Supplies Amount Manually.", vbOKOnly + vbCritical, "Shop Supplies")
            Return
        End If
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
            Dim frm2 = New FrmSup(nInvoice, cMode.ToString)
            If frm2.ShowDialog(Me) = DialogResult.OK Then
                SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
            End If
            frm2.Dispose()


        End If
    End Sub
    ''' <summary>
    ''' Uses the same checks as shop supplies: closed and void invoices are refused before write
    ''' access is checked.
    ''' </summary>
    Private Sub MnuInvEditDiscount_Click(sender As Object, e As EventArgs) Handles MnuInvEditDiscount.Click

        Dim nInvoice As Int64
        nInvoice = Val(LblInvoice.Text.ToString)

        SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblPosted.Text.ToString.Trim.ToUpper = "CLOSED" Then
            MsgBox("Invoice Closed and Posted - Cannot Enter Discount on Closed and Posted Invoice", vbOKOnly + vbCritical, "Enter Discount on Labour")
            Return
        End If
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail", vbOKOnly + vbCritical, cLabSpell.ToString & " Discount")
            Return
        End If
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
            Dim frm2 = New FrmDiscount(nInvoice)
            If frm2.ShowDialog(Me) = DialogResult.OK Then
                SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
            End If
            frm2.Dispose()


        End If
    End Sub
    ''' <summary>
    ''' Edits the customer whose id is on screen, and an empty id does nothing. It checks customer
    ''' maintenance rights rather than invoice rights, and on OK it forces a reload so the changed
    ''' customer details appear on the invoice.
    ''' </summary>
    Private Sub MnuInvEditCustomer_Click(sender As Object, e As EventArgs) Handles MnuInvEditCustomer.Click
        'get customer id 
        Dim cId As String
        cId = LblCust_Id.Text.ToString.Trim

        If cId.ToString.Length > 0 Then
            If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = True Then
                Dim nInvoice As Int64
                nInvoice = Val(LblInvoice.Text.ToString)
                Dim frm = New CustEdit(cId.ToString, False, "EDIT")
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    SetInvoicePosition(nInvoice, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                End If
                frm.Dispose()
            End If
        End If
    End Sub
End Class
