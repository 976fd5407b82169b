' Looks up a customer by code, company name or phone, fills the customer fields from the first
' matching CUSTOMER row onward, and clears lChargePST when that customer has a PSTNO. It also
' spreads the entered payment over the outstanding rows in DbGPay, keeping the shared totals
' nToApply (still to place) and nApplied (placed) in step as cells are double-clicked or edited.
' Choosing a payment type reads PAYTYPE to set the processing-fee fields and to switch the card
' controls, and picking a card fills its expiry and CVV. Option Compare Text makes string = and
' Select Case comparisons case-insensitive throughout.
Option Compare Text
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
Partial Public Class PayInv
    Inherits System.Windows.Forms.Form

    Private Sub TxtSchCustCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchCustCode.Validating
        Dim cTmpCustCode As String = Me.TxtSchCustCode.Text.ToString.ToUpper.Trim

        ' cCustCode is cleared first so that when no row matches it stays empty rather than
        ' keeping the previous customer's code, which BtnCard_Click passes on to FrmCCard.
        cCustCode = ""
        If cTmpCustCode.ToString.Length > 0 Then
            ' Only codes shorter than 20 characters go through FillInSpace with width 20; that
            ' result is what the WHERE clause compares with CUST_ID.
            If cTmpCustCode.ToString.Length < 20 Then
                cTmpCustCode = FillInSpace(cTmpCustCode.ToString, 20)
            End If
            Dim cFieldStr As String
            Dim cSQL As String
            Dim oDast As VistaDBDataAdapter
            Dim oDaset As New DataSet
            Dim lFound As Boolean
            cFieldStr = "CUST_ID, COMPANY, PHONE, CELLNO, PSTNO"
            cSQL = "SELECT " & cFieldStr.ToString & " FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(cTmpCustCode.ToString)
            Try
                oDast = New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)}
                oDast.Fill(oDaset, "CUSTOMER")
                oDast.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                ' After a failed Fill an empty CUSTOMER table is added so the loop below runs zero
                ' times instead of failing on a missing table; lFound then stays False and the
                ' not-found branch runs.
                If Not oDaset.Tables.Contains("CUSTOMER") Then oDaset.Tables.Add("CUSTOMER")
            End Try
            lFound = False

            ' If several rows match, each one overwrites the same fields, so the last row's values
            ' remain; lChargePST is only ever set to False in this file, never back to True.
            For X As Integer = 0 To oDaset.Tables("CUSTOMER").Rows.Count - 1
                lFound = True
                cCustCode = oDaset.Tables("CUSTOMER").Rows(X).Item("CUST_ID").ToString.Trim
                Me.TxtSchCustCode.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("CUST_ID").ToString.Trim
                Me.TdbPhone.Value = oDaset.Tables("CUSTOMER").Rows(X).Item("PHONE").ToString.Trim
                Me.TxtCustName.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("COMPANY").ToString.Trim
                Me.TxtPaidBy.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("COMPANY").ToString.Trim
                If oDaset.Tables("CUSTOMER").Rows(X).Item("PSTNO").ToString.Trim.Length > 0 Then
                    lChargePST = False
                End If

            Next
            oDaset.Dispose()
            ' The label adds payment, deposit and fee as they stand before TotalProcessingFee is
            ' called; for example 1000 + 200 + 34.5 shows as "$1,234.50".
            LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")

            TotalProcessingFee()
            ' LoadDeposit and QuickTot run only once a customer row was found.
            If lFound = True Then
                LoadDeposit()
                QuickTot()
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                ' After LookCustomer returns, ValidateCustomer("CODE") queries again with whatever
                ' TxtSchCustCode then holds, and loads the deposit only if that search finds a
                ' row.
                LookCustomer()
                ValidateCustomer("CODE")
            End If
        Else
            MsgBox("Blank Customer Code.", MsgBoxStyle.Critical, "Customer Code Validation")
        End If

    End Sub

    ''' <summary>
    ''' Double-click toggles a row's column 4 between zero and a share of the pool. For example,
    ''' with nToApply at 50 and column 3 at 80, column 4 becomes 50, nToApply 0 and nApplied rises
    ''' by 50; a second double-click puts 0 back and returns the 50 to nToApply.
    ''' </summary>
    Private Sub DbGPay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGPay.DoubleClick
        ' Nothing is placed until a payment or deposit has been entered.
        If C1NAmount.Value + C1NDep.Value > 0 Then
            Dim nAmtToPay As Double
            ' A Bookmark below zero means no row is current, so the totals are only re-rounded and
            ' redisplayed.
            If DbGPay.Bookmark >= 0 Then
                nAmtToPay = Val(DbGPay(DbGPay.Bookmark, 3).ToString)
                If Val(DbGPay(DbGPay.Bookmark, 4).ToString) = 0 Then
                    ' A row takes its full column 3 amount only if the pool still covers it;
                    ' otherwise it takes whatever is left and the pool drops to zero.
                    If nAmtToPay <= nToApply Then
                        DbGPay(DbGPay.Bookmark, 4) = nAmtToPay
                        nToApply -= nAmtToPay
                        nApplied += nAmtToPay
                        DbGPay.Update()
                    Else
                        DbGPay(DbGPay.Bookmark, 4) = nToApply
                        nApplied += nToApply
                        nToApply = 0
                        DbGPay.Update()
                    End If
                Else
                    nAmtToPay = Val(DbGPay(DbGPay.Bookmark, 4).ToString)
                    DbGPay(DbGPay.Bookmark, 4) = 0
                    nToApply += nAmtToPay
                    nApplied -= nAmtToPay
                    DbGPay.Update()
                End If
            End If
            ' Repeated adding and subtracting of doubles can drift, so both totals are rounded to
            ' cents before being shown.
            nApplied = System.Math.Round(nApplied, 2)
            nToApply = System.Math.Round(nToApply, 2)
            LblApply.Text = Format(nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
        Else
            MsgBox("No Payment Amount entered! Please Enter amount of Payment", MsgBoxStyle.Critical, "Total Payment Amount")
        End If
    End Sub

    ''' <summary>
    ''' e.OldValue is the cell's previous applied amount and e.Column.DataColumn.Value the new
    ''' entry; column 3 holds the row's outstanding amount used as the upper limit.
    ''' </summary>
    Private Sub DbGPay_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles DbGPay.BeforeColUpdate
        Dim nAmtPay As Double
        Try
            nAmtPay = Val(e.OldValue)
            If C1NAmount.Value + C1NDep.Value > 0 Then
                Dim nAmtToPay As Double
                Dim nToPayThis As Double
                If DbGPay.Bookmark >= 0 Then
                    nAmtToPay = Val(DbGPay(DbGPay.Bookmark, 3).ToString)
                    nToPayThis = Val(e.Column.DataColumn.Value)
                    nAmtToPay = System.Math.Round(nAmtToPay, 2)
                    nToPayThis = System.Math.Round(nToPayThis, 2)
                    ' The row's old amount goes back to the pool while the new one is checked, and
                    ' is taken again if the new one is refused.
                    nToApply += nAmtPay
                    nApplied -= nAmtPay
                    ' A zero entry clears the row: the totals need no further change here.
                    If nToPayThis <> 0 Then
                        ' On a credit row both values are negative, and the entry may not go below
                        ' the outstanding credit. For example, with column 3 at -30, an entry of
                        ' -40 is refused and -20 is accepted, which raises nToApply by 20 and
                        ' lowers nApplied by 20.
                        If nToPayThis < 0 And nAmtToPay < 0 Then
                            If nToPayThis < nAmtToPay Then
                                MsgBox("Amount Entered greater then Amount Outstanding!", MsgBoxStyle.Critical, "Amount Entered Validation")
                                e.Cancel = True
                            ElseIf nToPayThis > nToApply Then
                                MsgBox("Amount Entered greater then Amount left to apply!", MsgBoxStyle.Critical, "Amount Entered Validation")
                                e.Cancel = True
                            Else
                                nToApply -= nToPayThis
                                nApplied += nToPayThis
                            End If
                        ElseIf nToPayThis < 0 Then
                            MsgBox("Negative Amount allowed only on Credit balances!", MsgBoxStyle.Critical, "Amount Entered Validation")
                            e.Cancel = True
                        ElseIf nToPayThis > nAmtToPay Then
                            MsgBox("Amount Entered greater then Amount Outstanding!", MsgBoxStyle.Critical, "Amount Entered Validation")
                            e.Cancel = True
                        ElseIf nToPayThis > nToApply Then
                            MsgBox("Amount Entered greater then Amount left to apply!", MsgBoxStyle.Critical, "Amount Entered Validation")
                            e.Cancel = True
                        Else
                            nToApply -= nToPayThis
                            nApplied += nToPayThis
                        End If
                    End If
                    ' On refusal the old amount is taken from the pool again. For example, an old
                    ' value of 30 and a pool of 20 make 50 during the check; if 60 is refused, the
                    ' pool goes back to 20.
                    If e.Cancel Then
                        nToApply -= nAmtPay
                        nApplied += nAmtPay
                    End If
                End If
                nApplied = System.Math.Round(nApplied, 2)
                nToApply = System.Math.Round(nToApply, 2)
                LblApply.Text = Format(nToApply, "$###,###,##0.00")
                LblApply.Refresh()
                LblApplied.Text = Format(nApplied, "$###,###,##0.00")
                LblApplied.Refresh()
            Else

                ' With no payment entered, every cell edit is refused without a message.
                e.Cancel = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error in Amount Entered")
            Exit Sub
        End Try
    End Sub

    Private Sub BtnDistribute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDistribute.Click
        If C1NAmount.Value + C1NDep.Value > 0 Then
            Me.LblOwe.Text = "Total Outstanding:"
            Me.LblApplied.ResetText()
            Me.LblApply.ResetText()
            ' LoadData's result decides which way EnableDisAble is called, and on False the
            ' deposit fields are also zeroed.
            If LoadData() = True Then
                EnableDisAble(False)
            Else
                EnableDisAble(True)
                C1NDepInc.Value = 0
                C1NDep.Value = 0
            End If
        Else
            MsgBox("Please Enter Amount to Apply (Distribute)", MsgBoxStyle.Critical, "Distribute Payment")
        End If
    End Sub

    Private Sub C1NDep_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NDep.Validating
        ' The deposit is capped at C1NDepInc; for example, with C1NDepInc at 50, an entry of 70
        ' becomes 50 before the total is rebuilt.
        If C1NDep.Value > C1NDepInc.Value Then
            C1NDep.Value = C1NDepInc.Value
        End If
        LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")
        TotalProcessingFee()
    End Sub

    Private Sub TxtCustName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCustName.DoubleClick
        LookCustName()
    End Sub

    Private Sub TxtCustName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCustName.KeyDown
        ' e.Handled keeps F5 from being processed further once the name lookup has been opened.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustName()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the code handler, this one does not clear cCustCode, shows no message when the name
    ''' is blank or not found, and goes straight to LookCustName and then ValidateCustomer("NAME").
    ''' </summary>
    Private Sub TxtCustName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCustName.Validating
        Dim cTmpCustName As String = Me.TxtCustName.Text.ToString.ToUpper.Trim

        If cTmpCustName.ToString.Length > 0 Then
            ' Names shorter than 50 characters go through FillInSpace with width 50 before being
            ' compared with COMPANY.
            If cTmpCustName.ToString.Length < 50 Then
                cTmpCustName = FillInSpace(cTmpCustName.ToString, 50)
            End If
            Dim cFieldStr As String
            Dim cSQL As String
            Dim oDast As VistaDBDataAdapter
            Dim oDaset As New DataSet
            Dim lFound As Boolean
            cFieldStr = "CUST_ID, COMPANY, PHONE, CELLNO, PSTNO"
            cSQL = "SELECT " & cFieldStr.ToString & " FROM CUSTOMER WHERE COMPANY = " & PrepareStr(cTmpCustName.ToString)
            Try
                oDast = New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)}
                oDast.Fill(oDaset, "CUSTOMER")
                oDast.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                If Not oDaset.Tables.Contains("CUSTOMER") Then oDaset.Tables.Add("CUSTOMER")
            End Try
            lFound = False

            For X As Integer = 0 To oDaset.Tables("CUSTOMER").Rows.Count - 1
                lFound = True
                cCustCode = oDaset.Tables("CUSTOMER").Rows(X).Item("CUST_ID").ToString.Trim
                Me.TxtSchCustCode.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("CUST_ID").ToString.Trim
                Me.TdbPhone.Value = oDaset.Tables("CUSTOMER").Rows(X).Item("PHONE").ToString.Trim
                Me.TxtCustName.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("COMPANY").ToString.Trim
                Me.TxtPaidBy.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("COMPANY").ToString.Trim
                If oDaset.Tables("CUSTOMER").Rows(X).Item("PSTNO").ToString.Trim.Length > 0 Then
                    lChargePST = False
                End If

            Next
            oDaset.Dispose()
            LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")
            TotalProcessingFee()
            If lFound = True Then
                LoadDeposit()
                QuickTot()
            Else
                LookCustName()
                ValidateCustomer("NAME")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Re-runs the customer search for one field after a lookup, with cWhich set to "NAME", "CODE"
    ''' or "PHONE"; it shows no not-found message and calls LoadDeposit and QuickTot only when a row
    ''' is found.
    ''' </summary>
    Private Sub ValidateCustomer(ByVal cWhich As String)
        Dim cTmpCustStr As String = ""
        Dim cTmpCustName As String
        Dim cFieldStr As String
        Dim cSQL As String
        Dim oDast As VistaDBDataAdapter
        Dim oDaset As New DataSet
        Dim lFound As Boolean

        Select Case cWhich.ToString.Trim.ToUpper
            Case "NAME"
                cTmpCustStr = TxtCustName.Text.ToString.Trim.ToUpper
            Case "CODE"
                cTmpCustStr = TxtSchCustCode.Text.ToString.Trim.ToUpper
            Case "PHONE"
                cTmpCustStr = TdbPhone.Value.ToString.Trim
            ' Any other cWhich leaves cTmpCustStr empty, and cSQL also stays empty further down.
            Case Else
        End Select
        ' The widths match the handlers (50, 20, 14), but here FillInSpace is called without first
        ' checking whether the text is already that long.
        If cTmpCustStr.ToString.Trim.Length > 0 Then
            Select Case cWhich.ToString.Trim.ToUpper
                Case "NAME"
                    cTmpCustStr = FillInSpace(cTmpCustStr.ToString, 50)
                Case "CODE"
                    cTmpCustStr = FillInSpace(cTmpCustStr.ToString, 20)
                Case "PHONE"
                    cTmpCustStr = FillInSpace(cTmpCustStr.ToString, 14)
                Case Else
            End Select
        End If

        cFieldStr = ""
        ' cTmpCustName holds the column list here; cFieldStr is cleared and not used.
        cTmpCustName = "CUST_ID, COMPANY, PHONE, CELLNO, PSTNO"
        cSQL = ""
        ' This Select has no ToUpper, but Option Compare Text still lets "name" match Case "NAME".
        Select Case cWhich.ToString.Trim
            Case "NAME"
                cSQL = "SELECT " & cTmpCustName.ToString & " FROM CUSTOMER WHERE COMPANY = " & PrepareStr(cTmpCustStr.ToString)
            Case "CODE"
                cSQL = "SELECT " & cTmpCustName.ToString & " FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(cTmpCustStr.ToString)
            Case "PHONE"
                cSQL = "SELECT " & cTmpCustName.ToString & " FROM CUSTOMER WHERE PHONE = " & PrepareStr(cTmpCustStr.ToString)
            Case Else
        End Select
        Try
            oDast = New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)}
            oDast.Fill(oDaset, "CUSTOMER")
            oDast.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
            If Not oDaset.Tables.Contains("CUSTOMER") Then oDaset.Tables.Add("CUSTOMER")
        End Try
        lFound = False

        For X As Integer = 0 To oDaset.Tables("CUSTOMER").Rows.Count - 1
            lFound = True
            cCustCode = oDaset.Tables("CUSTOMER").Rows(X).Item("CUST_ID").ToString.Trim
            Me.TxtSchCustCode.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("CUST_ID").ToString.Trim
            Me.TdbPhone.Value = oDaset.Tables("CUSTOMER").Rows(X).Item("PHONE").ToString.Trim
            Me.TxtCustName.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("COMPANY").ToString.Trim
            Me.TxtPaidBy.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("COMPANY").ToString.Trim
            If oDaset.Tables("CUSTOMER").Rows(X).Item("PSTNO").ToString.Trim.Length > 0 Then
                lChargePST = False
            End If
        Next
        oDaset.Dispose()
        LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")
        TotalProcessingFee()
        If lFound = True Then
            LoadDeposit()
            QuickTot()
        End If

    End Sub

    Private Sub TdbPhone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub

    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.GotFocus
        ' When the trimmed phone value is exactly three characters, the caret is placed one
        ' position past them.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then
            TdbPhone.SelectionStart = TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub

    Private Sub TdbPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub

    ''' <summary>
    ''' Phone search follows the same steps as the code search, but a found row triggers only
    ''' LoadDeposit and not QuickTot.
    ''' </summary>
    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim cTmpCustPhone As String = TdbPhone.Value.ToString.Trim

        If cTmpCustPhone.ToString.Length > 0 Then
            ' Phones shorter than 14 characters go through FillInSpace with width 14 before being
            ' compared with PHONE.
            If cTmpCustPhone.ToString.Length < 14 Then
                cTmpCustPhone = FillInSpace(cTmpCustPhone.ToString, 14)
            End If
            Dim cFieldStr As String
            Dim cSQL As String
            Dim oDast As VistaDBDataAdapter
            Dim oDaset As New DataSet
            Dim lFound As Boolean
            cFieldStr = "CUST_ID, COMPANY, PHONE, CELLNO, PSTNO"
            cSQL = "SELECT " & cFieldStr.ToString & " FROM CUSTOMER WHERE PHONE = " & PrepareStr(cTmpCustPhone.ToString)
            Try
                oDast = New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)}
                oDast.Fill(oDaset, "CUSTOMER")
                oDast.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                If Not oDaset.Tables.Contains("CUSTOMER") Then oDaset.Tables.Add("CUSTOMER")
            End Try
            lFound = False

            For X As Integer = 0 To oDaset.Tables("CUSTOMER").Rows.Count - 1
                lFound = True
                cCustCode = oDaset.Tables("CUSTOMER").Rows(X).Item("CUST_ID").ToString.Trim
                Me.TxtSchCustCode.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("CUST_ID").ToString.Trim
                Me.TdbPhone.Value = oDaset.Tables("CUSTOMER").Rows(X).Item("PHONE").ToString.Trim
                Me.TxtCustName.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("COMPANY").ToString.Trim
                Me.TxtPaidBy.Text = oDaset.Tables("CUSTOMER").Rows(X).Item("COMPANY").ToString.Trim
                If oDaset.Tables("CUSTOMER").Rows(X).Item("PSTNO").ToString.Trim.Length > 0 Then
                    lChargePST = False
                End If

            Next
            oDaset.Dispose()
            LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")
            TotalProcessingFee()
            If lFound = True Then
                LoadDeposit()
            Else
                MsgBox("Customer Telephone # NOT on File.", MsgBoxStyle.Critical, "Customer Telephone # Validation")
                LookCustPhone()
                ValidateCustomer("PHONE")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marking the error handled shows the grid's exception in this message box in place of the
    ''' grid's own error handling.
    ''' </summary>
    Private Sub DbGPay_Error(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ErrorEventArgs) Handles DbGPay.Error
        MsgBox(e.Exception.Message, MsgBoxStyle.Critical, "Error in Amount Entered")
        e.Handled = True
    End Sub

    Private Sub BtnCard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCard.Click
        Dim oNewCardNum As FrmCCard
        Dim cTmpCard As String

        ' Only users for whom ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") returns True can add a card.
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = True Then
            ' The new card is tied to cCustCode, so it is empty when no customer lookup has
            ' succeeded; Distribute and Exit stay disabled while the dialog is open.
            oNewCardNum = New FrmCCard(0, cCustCode.ToString, True)
            Me.BtnDistribute.Enabled = False
            Me.BtnExit.Enabled = False
            If oNewCardNum.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' After OK, iRetVal, converted with Val and CLng, is the CCID key whose CCNUM is
                ' read for PAYTYPE; an empty result skips reloading the card list.
                cTmpCard = ReturnNameOrDecription64("CCNUM", "CCID", CLng(Val(iRetVal)), "PAYTYPE", "").ToString.Trim
                If cTmpCard.ToString.Trim.Length > 0 Then
                    cTmpCard = FillInSpace(cTmpCard.ToString, 20)
                    LoadCardNumber(cTmpCard.ToString)
                End If
            End If
            ' The dialog is disposed and both buttons are re-enabled whichever way it closed.
            oNewCardNum.Dispose()
            Me.BtnDistribute.Enabled = True
            Me.BtnExit.Enabled = True
        End If

    End Sub

    Private Sub CmbPayType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbPayType.Validating
        Dim cTmpPayType As String = CmbPayType.Text.ToString.Trim
        Dim lTrans As Boolean
        Dim cFieldStr As String
        Dim cSQL As String
        Dim oDast As VistaDBDataAdapter
        Dim oDaset As New DataSet
        Dim lNeedCCard As Boolean

        If cTmpPayType.ToString.Length > 0 Then
            ' Unlike the customer fields, the pay type is always passed to FillInSpace with width
            ' 20, whatever its length.
            cTmpPayType = FillInSpace(cTmpPayType.ToString, 20)

            lTrans = True
            ' The query is retried after each error message until Fill succeeds or the user
            ' cancels.
            While lTrans = True
                cFieldStr = ""
                cFieldStr = "*"
                cSQL = ""
                cSQL = "SELECT " & cFieldStr.ToString & " FROM PAYTYPE WHERE PAYTYPE = " & PrepareStr(cTmpPayType.ToString)
                Try
                    oDast = New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(cSQL.ToString, TConn)}
                    oDast.Fill(oDaset, "PAYTYPE")
                    lTrans = False
                    oDast.Dispose()
                Catch ex As Exception
                    ' Retry repeats the query; Cancel ends the loop with an empty PAYTYPE table,
                    ' so the fee fields stay zero and the card controls are disabled.
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lTrans = False
                        If Not oDaset.Tables.Contains("PAYTYPE") Then oDaset.Tables.Add("PAYTYPE")
                    End If
                End Try
            End While
            ' All fee and tax fields are reset first so that nothing from the previous pay type
            ' carries over when no row is found.
            ChkChgPST_AR.Checked = False
            ChkChgGst_AR.Checked = False
            C1NFeePer.Value = 0
            C1NFeeTotal.Value = 0
            C1NGST.Value = 0
            C1NPst.Value = 0
            C1NFeeAmount.Value = 0
            lNeedCCard = False
            ' When several rows match, the last one decides REQNUMBER and the fee settings; a row
            ' without CHARGE_AR disables the processing fields.
            For X As Integer = 0 To oDaset.Tables("PAYTYPE").Rows.Count - 1
                lNeedCCard = oDaset.Tables("PAYTYPE").Rows(X).Item("REQNUMBER")
                If oDaset.Tables("PAYTYPE").Rows(X).Item("CHARGE_AR") = True Then
                    EnableProcessingFields(True)
                    ChkChgPST_AR.Checked = oDaset.Tables("PAYTYPE").Rows(X).Item("CHGPST_AR")
                    ChkChgGst_AR.Checked = oDaset.Tables("PAYTYPE").Rows(X).Item("CHGGST_AR")
                    C1NFeePer.Value = oDaset.Tables("PAYTYPE").Rows(X).Item("FEEPER_AR")
                Else
                    EnableProcessingFields(False)
                End If
            Next
            ' The PST box ends up equal to lChargePST, whatever CHGPST_AR was read above, so a
            ' customer with a PSTNO is never shown as charged PST here.
            ChkChgPST_AR.Checked = lChargePST
            oDaset.Dispose()
            If lNeedCCard = True Then
                C1CCardList.Enabled = True
                CmbMonth.Enabled = True
                CmbYear.Enabled = True
                TdbCVV.Enabled = True
                BtnCard.Enabled = True
                ' The card list is loaded with the padded pay type, the same kind of value
                ' BtnCard_Click passes after adding a card.
                LoadCardNumber(cTmpPayType.ToString)
            Else
                C1CCardList.Enabled = False
                CmbMonth.Enabled = False
                CmbYear.Enabled = False
                TdbCVV.Enabled = False
                BtnCard.Enabled = False
            End If
        End If

        ' TotalProcessingFee runs even when the pay type is blank and nothing above has changed.
        TotalProcessingFee()

    End Sub
    Private Sub C1CCardList_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1CCardList.Validating
        Dim cCardType As String
        Dim cCardExpY As String
        Dim cCardExpM As String
        Dim cCVV As String

        ' This check covers an empty list or no selection, because the CellText reads below index
        ' the selected row.
        If C1CCardList.ListCount > 0 AndAlso C1CCardList.SelectedIndex >= 0 Then
            TxtCCNumber.Text = C1CCardList.Columns.Item(0).CellText(C1CCardList.SelectedIndex).ToString
            cCardExpY = C1CCardList.Columns.Item(1).CellText(C1CCardList.SelectedIndex).ToString
            cCVV = C1CCardList.Columns.Item(2).CellText(C1CCardList.SelectedIndex).ToString
            cCardExpM = cCardExpY.ToString
            ' Column 1's expiry text must be at least seven characters: characters 1 to 2 are
            ' looked up in CmbMonth and characters 4 to 7 in CmbYear, although the variable names
            ' are cCardExpY and cCardExpM.
            If cCardExpY.ToString.Length >= 7 Then
                cCardExpY = Mid(cCardExpY.ToString, 1, 2)
                cCardExpM = Mid(cCardExpM.ToString, 4, 4)
                CmbMonth.SelectedIndex = CmbMonth.FindStringExact(cCardExpY.ToString)
                CmbYear.SelectedIndex = CmbYear.FindStringExact(cCardExpM.ToString)
            End If
            ' A blank stored CVV leaves whatever TdbCVV already held.
            If cCVV.ToString.Trim.Length > 0 Then
                TdbCVV.Value = cCVV.ToString.Trim
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only warns, and never sets e.Cancel, so focus still moves on; it needs a year and a card
    ''' number. For example, with the selected year equal to the current one, month 3 is flagged
    ''' when the current month is 4, but month 4 is not.
    ''' </summary>
    Private Sub CmbYear_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbYear.Validating
        If CmbYear.SelectedIndex >= 0 And TxtCCNumber.Text.ToString.Trim.Length > 0 Then
            If Now.Date.Year >= Val(CmbYear.Text) Then
                If CmbMonth.SelectedIndex >= 0 Then
                    If Now.Date.Year > Val(CmbYear.Text) OrElse Now.Date.Month > Val(CmbMonth.Text) Then
                        MsgBox("Expired Card!", MsgBoxStyle.Critical, "Credit Card Expiry Validation")
                    End If
                End If
            End If
        End If
    End Sub

End Class
