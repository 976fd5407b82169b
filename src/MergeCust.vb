' A Windows form that moves every record in a fixed list of tables from one customer code to
' another and then deletes the source customer. The user enters each code by typing or through the
' LookCust dialog (F5 or double click), and each field is checked against CUSTOMER when focus
' leaves it. BtnMerge_Click checks both codes again, rejects identical codes and asks once for
' confirmation. ChangeCust asks a second time and then runs the updates. Before any database
' comparison, each code goes through FillInSpace with width 20, so every CUST_ID match uses that
' same format.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.Provider
Public Class MergeCust
    ''' <summary>
    ''' The chosen code comes back through the shared iStrData, not through the dialog object. It is
    ''' reset before the dialog opens and copied into the text box only when the dialog closes with
    ''' OK, so on Cancel the field keeps what the user had typed.
    ''' </summary>
    Private Sub LookFromCustomer()
        iStrData = " "
        Dim look As LookCust = New LookCust(TxtFromCustCode.Text.ToString, "CUSTID")
        If (look.ShowDialog() = DialogResult.OK) Then
            TxtFromCustCode.Text = iStrData.ToString
        End If
        ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it is
        ' released explicitly here.
        look.Dispose()
    End Sub
    ''' <summary>
    ''' Works the same way as LookFromCustomer, but fills the To field. The current text is passed
    ''' to LookCust along with "CUSTID".
    ''' </summary>
    Private Sub LookToCustomer()
        iStrData = " "
        Dim look As LookCust = New LookCust(TxtToCustCode.Text.ToString, "CUSTID")
        If (look.ShowDialog() = DialogResult.OK) Then
            TxtToCustCode.Text = iStrData.ToString
        End If
        look.Dispose()
    End Sub
    Private Sub MergeCust_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Forces a garbage collection as the form closes. ChangeCust also does this after each
        ' merge attempt.
        GC.Collect()
    End Sub
    Private Sub MergeCust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves focus to the next control as Tab would. SuppressKeyPress stops the Enter
        ' keystroke from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub MergeCust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iDispArList = True
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Merge Customer Code")
        ToolTip.SetToolTip(Me.BtnMerge, "Merge FROM Customer code to Customer Code")
        ToolTip.SetToolTip(Me.TxtFromCustCode, "Customer Code to Merge From. Press F5 or Double Click to Browse Customer File")
        ToolTip.SetToolTip(Me.TxtToCustCode, "Customer Code to Merge To. Press F5 or Double Click to Browse Customer File")
        ' Typed codes are upper-cased by the text boxes themselves. ChangeCust reads the raw text
        ' without calling ToUpper, so it depends on this setting.
        Me.TxtFromCustCode.CharacterCasing = CharacterCasing.Upper
        Me.TxtToCustCode.CharacterCasing = CharacterCasing.Upper
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub TxtFromCustCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFromCustCode.DoubleClick
        LookFromCustomer()
    End Sub
    Private Sub TxtFromCustCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFromCustCode.KeyDown
        ' F5 is consumed here so the lookup dialog is the only effect of the key.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True : LookFromCustomer()
        End If
    End Sub
    ''' <summary>
    ''' Runs when focus leaves the From field. A blank entry passes with no lookup and no message,
    ''' so an empty field is only rejected later, in BtnMerge_Click.
    ''' </summary>
    Private Sub TxtFromCustCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFromCustCode.Validating
        Dim Str As String = (TxtFromCustCode.Text.ToString.ToUpper.Trim)
        ' The name label is cleared first, so a stale company name never stays beside a code that
        ' has changed or failed.
        LblFromCustName.ResetText()
        If Str.ToString.Trim.Length > 0 Then
            Str = (FillInSpace(Str.ToString, 20))
            ' Looks up the COMPANY column for the padded code in CUSTOMER. An empty result, after
            ' trimming, is treated as "not on file".
            Dim Result As String = (ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", Str.ToString, "COMPANY", "")).ToString.Trim
            If Result.ToString.Trim.Length > 0 Then
                LblFromCustName.Text = Result.ToString.Trim
            Else
                VB.MsgBox("From Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                ' The field is cleared and e.Cancel keeps focus here. Because the cleared field is
                ' now blank, the next Validating passes and the user can leave the field.
                TxtFromCustCode.Clear()
                e.Cancel = True
            End If
        Else            'User Left Blank - No Update
        End If
    End Sub
    Private Sub TxtToCustCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtToCustCode.DoubleClick
        LookToCustomer()
    End Sub
    Private Sub TxtToCustCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtToCustCode.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True : LookToCustomer()
        End If
    End Sub
    ''' <summary>
    ''' Applies the same check as TxtFromCustCode_Validating to the To field, with its own label and
    ''' message.
    ''' </summary>
    Private Sub TxtToCustCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtToCustCode.Validating
        Dim Str As String = (TxtToCustCode.Text.ToString.ToUpper.Trim)
        LblToCustName.ResetText()
        If Str.ToString.Trim.Length > 0 Then
            Str = (FillInSpace(Str.ToString, 20))
            Dim Result As String = (ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", Str.ToString, "COMPANY", "")).ToString.Trim
            If Result.ToString.Trim.Length > 0 Then
                LblToCustName.Text = Result.ToString.Trim
            Else
                VB.MsgBox("To Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtToCustCode.Clear()
                e.Cancel = True
            End If
        Else            'User Left Blank - No Update
        End If
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown modally, setting DialogResult closes it and returns OK to the
        ' caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMerge.Click
        ' Both codes are trimmed before the blank test. For example, a field holding only spaces
        ' counts as blank and goes to the Else branch.
        Dim sFromCustCode As String = (TxtFromCustCode.Text.ToString.Trim.ToUpper)
        Dim sToCustCode As String = (TxtToCustCode.Text.ToString.Trim.ToUpper)
        ' Both must be non-blank. The And operator evaluates both sides, which is harmless here
        ' because neither side has side effects.
        If (sFromCustCode.ToString.Trim.Length > 0 And sToCustCode.ToString.Trim.Length > 0) Then
            sFromCustCode = (FillInSpace(sFromCustCode.ToString, 20))
            sToCustCode = (FillInSpace(sToCustCode.ToString, 20))
            ' Existence is checked again at click time because the Validating handlers let blank
            ' fields through and run only when focus actually leaves a field.
            Dim tIsValidCust As Boolean = (CheckIfRecordExists("CUSTOMER", "CUST_ID", "", "", sFromCustCode.ToString, "", ""))
            If tIsValidCust = False Then        'From Cust Code Not On File for Validation
                VB.MsgBox("FROM Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                Exit Sub
            End If
            Dim tIsValidCOrgCust As Boolean = (CheckIfRecordExists("CUSTOMER", "CUST_ID", "", "", sToCustCode.ToString, "", ""))
            If tIsValidCOrgCust = False Then         'To Cust Code Not On File for Validation
                VB.MsgBox("To Customer Code NOT on file. Please Enter a Unique customer Code that is on file.", MsgBoxStyle.Critical, "Customer Code Validation")
                Exit Sub
            End If
            ' Under Option Compare Text this equality ignores case. For example, "acme" and "ACME
            ' " both reduce to ACME and are rejected as the same customer.
            If sFromCustCode.ToString.Trim = sToCustCode.ToString.Trim Then
                VB.MsgBox("Merge FROM and TO Customers CANNOT be Same", MsgBoxStyle.Critical, "Merge Customer Codes")
                Exit Sub
            End If
            ' This is the first of two confirmations. Only Yes continues to ChangeCust.
            Dim iCont As Integer = (VB.MsgBox("Cannot Reverse this procedure.  Please Backup Data before proceeding. Merge Customer Codes?", MsgBoxStyle.YesNo, "Merge Customer Codes"))
            If iCont = vbYes Then
                Call ChangeCust()
            Else
            End If
        Else
            ' Only one blank field is reported. A blank From code takes priority, and the To code
            ' is checked only when From is filled.
            If sFromCustCode.ToString.Length = 0 Then
                VB.MsgBox("From Customer Code Blank!", MsgBoxStyle.Critical, "Change Customer Code")
            Else
                If sToCustCode.ToString.Length = 0 Then
                    VB.MsgBox("To Customer Code Blank!", MsgBoxStyle.Critical, "Change Customer Code")
                End If
            End If
        End If
    End Sub
    Private Sub ChangeCust()
        ' This is the second confirmation. Every answer other than No proceeds.
        Dim iCont As Integer = (VB.MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Merge Customer Code"))
        ' Any answer other than No goes ahead. This is the second confirmation, after the one in
        ' BtnMerge_Click.
        If Not iCont = vbNo Then
            Dim sFromCust As String = (TxtFromCustCode.Text.ToString.Trim)
            Dim sToCustCode As String = (TxtToCustCode.Text.ToString.Trim)
            sFromCust = (FillInSpace(sFromCust.ToString, 20))
            sToCustCode = (FillInSpace(sToCustCode.ToString, 20))
            ' The label is refreshed right away because the updates below run on the UI thread,
            ' and the form would not repaint until they finish.
            LblMsg.Visible = True           'Print Customer Merge in Progress Text on Screen
            LblMsg.Text = "Processing Customer Records...." : LblMsg.Refresh()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
            ' The buttons and fields stay disabled for the whole run. They are re-enabled after
            ' the Try block whether the updates succeed or fail.
            BtnMerge.Enabled = False        'Disable Merge Button
            BtnExit.Enabled = False         'Disable to avoid Accidental Close of Screen
            TxtFromCustCode.Enabled = False 'Disable to avoid Accidental Change during Merge
            TxtToCustCode.Enabled = False   'Disable to avoid Accidental Change during Merge
            ' One adapter holds each UpdateCommand in turn. Each command is disposed right after
            ' it executes, and the Finally block disposes whatever is still attached.
            Dim tDa As New VistaDBDataAdapter()
            Dim iSql As String = Nothing
            Dim bMerged As Boolean = False
            Try
                ' Each statement rewrites CUST_ID from the padded From code to the padded To code
                ' in one table. The values pass through SysFunc.PrepareStr before being joined
                ' into the SQL text. All statements run on the shared TConn with no transaction,
                ' so an exception partway leaves the tables already updated in that state.
                iSql = "UPDATE CASH SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE INVOICE SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE TRANS SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()

                iSql = "UPDATE ESTIMATE SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE DEPOSIT SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE WORDER SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE CCNUM SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE TRUCK SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE CUSTAPP SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE DECINV SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE COLLET SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE POSTINGS SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE SCHED SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()
                iSql = "UPDATE OFFSET SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()

                iSql = "UPDATE CUSTDOC SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()

                iSql = "UPDATE TROWN SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()

                iSql = "UPDATE FEES SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                tDa.UpdateCommand = New VistaDBCommand(iSql, TConn) : tDa.UpdateCommand.ExecuteNonQuery() : tDa.UpdateCommand.Dispose()

                ' The CUSTMSG update uses its own adapter and command inside Using blocks. Both
                ' are disposed when the block ends, even if ExecuteNonQuery throws.
                Using tDa1 As New VistaDBDataAdapter()
                    iSql = "UPDATE CUSTMSG SET CUST_ID = " & SysFunc.PrepareStr(sToCustCode.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(sFromCust.ToString)
                    Using tCmd1 As New VistaDBCommand(iSql, TConn)
                        tDa1.UpdateCommand = tCmd1 : tDa1.UpdateCommand.ExecuteNonQuery()
                    End Using
                End Using
                ' This is reached only when every UPDATE above has completed without an exception.
                ' It is the only condition that allows the source customer to be deleted.
                bMerged = True
            Catch ex As Exception
                ' The exception is reported and not rethrown. Execution continues past the Try,
                ' the controls are restored, and bMerged stays False.
                VB.MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
            Finally
                ' On an exception this disposes the command that was running. On the normal path
                ' it disposes the FEES command a second time, since the CUSTMSG command was never
                ' attached to tDa.
                If tDa.UpdateCommand IsNot Nothing Then tDa.UpdateCommand.Dispose()
                tDa.Dispose()
            End Try
            ' The From customer row in CUSTOMER is deleted only after all the related tables point
            ' to the To code. A failed run therefore leaves both customer records in place.
            If bMerged Then
                Dim ITotNum As Integer = (DeleteStringRecordFromTable("CUSTOMER", "CUST_ID", "", "", sFromCust.ToString, "", ""))
                ' The To customer's credit limit is recalculated after it has taken over the
                ' merged records.
                Call SysFunc.UpdateCreditLimit(sToCustCode.ToString)
                VB.MsgBox("Customer Code Merge Complete.", MsgBoxStyle.OkOnly, "Merge Customer Code")
            End If
            ' These controls are restored on both success and failure, because this code sits
            ' outside the Try block.
            BtnMerge.Enabled = True         'Enable Merge Button
            BtnExit.Enabled = True          'Enable Close Button
            TxtFromCustCode.Enabled = True  'Enable From Customer Code
            TxtToCustCode.Enabled = True    'Enable To Customer Code
            LblMsg.Visible = False          'Hide Progress Message
            GC.Collect()
            ' Restores the default cursor, which was set to Hand while the updates ran.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Else            'User Selected NO to Proceed
        End If          'Cancelled out of Merge Customer Code
    End Sub

End Class
