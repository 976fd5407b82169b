Imports VistaDB.Provider
Imports System.Data.Common


Public Class CustChg

    ''' <summary>
    ''' Holds the transaction for one ChangeCust run. It is Nothing before BeginTransaction and is
    ''' set back to Nothing after commit or rollback. AddCustIdParams reads it, so every command
    ''' built in that run joins the same transaction.
    ''' </summary>
    Private mTrans As VistaDBTransaction

    Private Sub LookFromCustomer()
        ' LookCust returns its selection through SysVar.iStrData. The value is read back only when
        ' the dialog returns OK, so a cancelled browse leaves the text unchanged.
        SysVar.iStrData = " "
        ' The current text of the From box is passed to the browse dialog along with the fixed
        ' "CUSTID" argument.
        Dim w1 As New LookCust(TxtFromCustCode.Text.ToString, "CUSTID")
        If w1.ShowDialog() = DialogResult.OK Then
            TxtFromCustCode.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its result has been read.
        w1.Dispose()
    End Sub

    Private Sub CustChg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    Private Sub CustChg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the next control like Tab. This works because KeyPreview is set on
            ' the form. Suppressing the key stops the focused control from also handling Enter.
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub CustChg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This flag is set each time the form loads, before any customer is chosen.
        SysVar.iDispArList = True
        '
        ToolTip.SetToolTip(BtnExit, "Close and Exit Change Customer Code")
        ToolTip.SetToolTip(BtnMerge, "Change FROM Customer code to Customer Code")
        ToolTip.SetToolTip(TxtFromCustCode, "Customer Code to change From. Press F5 or Double Click to Browse Customer File")
        ToolTip.SetToolTip(TxtToCustCode, "Customer Code to Change TO")
        '
        TxtFromCustCode.CharacterCasing = CharacterCasing.Upper
        TxtToCustCode.CharacterCasing = CharacterCasing.Upper
        '
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        '
    End Sub

    Private Sub TxtFromCustCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFromCustCode.DoubleClick
        LookFromCustomer()
    End Sub

    Private Sub TxtFromCustCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFromCustCode.KeyDown
        '
        If e.KeyCode = Keys.F5 Then
            ' F5 opens the same customer browse as double-clicking the field.
            e.Handled = True
            LookFromCustomer()
        End If
        '
    End Sub

    ''' <summary>
    ''' A blank code passes without a lookup. An unknown code clears the box and cancels, so focus
    ''' stays on the field.
    ''' </summary>
    Private Sub TxtFromCustCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFromCustCode.Validating
        '
        Dim iStrCustID As String = TxtFromCustCode.Text.ToString.ToUpper.Trim
        '
        LblFromCustName.ResetText()
        '
        If iStrCustID.ToString.Trim.Length > 0 Then
            '
            iStrCustID = SysFunc.FillInSpace(iStrCustID.ToString, 20)
            '
            Dim iStrName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", iStrCustID.ToString, "COMPANY", "").ToString.Trim
            '
            If iStrName.ToString.Trim.Length > 0 Then
                ' A known code shows its company name and lets focus leave.
                LblFromCustName.Text = iStrName.ToString.Trim
                ' Nothing follows the If block, so leaving here has the same effect as falling
                ' through. The label keeps the name that was just set.
                Exit Sub
            Else
                ' Example: typing an unknown code such as "ZZ9" shows this message, empties the
                ' box and keeps focus. Tabbing away again with the box empty passes the blank
                ' check, and the name label stays empty.
                MsgBox("From Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtFromCustCode.Clear()
                ' Cancelling the event keeps focus in the From box until it holds a known code or
                ' is empty.
                e.Cancel = True
            End If
            '
        End If
        '
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Runs every check before any data changes: both codes are present, From is on file and To is
    ''' not. Only then does it ask for confirmation and hand off to ChangeCust.
    ''' </summary>
    Private Sub BtnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMerge.Click
        '
        Dim istrFromCustID As String = TxtFromCustCode.Text.ToString.Trim
        Dim iStrToCustID As String = TxtToCustCode.Text.ToString.Trim
        '
        If istrFromCustID.ToString.Trim.Length > 0 And iStrToCustID.ToString.Trim.Length > 0 Then
            '
            istrFromCustID = SysFunc.FillInSpace(istrFromCustID.ToString, 20)
            ' Both codes are padded to the same width as stored CUST_ID values before the
            ' existence checks.
            iStrToCustID = SysFunc.FillInSpace(iStrToCustID.ToString, 20)
            '
            If DBFOpen.CheckIfRecordExists("CUSTOMER", "CUST_ID", "", "", istrFromCustID.ToString, "", "") = False Then
                ' The From code is looked up again here, at click time. The rename starts only if
                ' that row exists at the moment the button is pressed.
                MsgBox("FROM Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                Exit Sub
            End If
            '
            If DBFOpen.CheckIfRecordExists("CUSTOMER", "CUST_ID", "", "", iStrToCustID.ToString, "", "") = True Then
                ' A To code that already exists is refused. Example: changing "A1" to "B2" when
                ' "B2" is already a customer stops here, and no table is touched.
                MsgBox("To Customer Code already on file. Please Enter a Unique customer Code that is not on file.", MsgBoxStyle.Critical, "Customer Code Validation")
                Exit Sub
            End If
            '
            If MsgBox("Cannot Reverse this procedure. Change Customer Code?", MsgBoxStyle.YesNo, "Change Customer Code") = MsgBoxResult.Yes Then
                ' ChangeCust asks a second "Are You Sure?" question. A No there also leaves the
                ' data unchanged.
                ChangeCust()
                Exit Sub
            End If
            '
        Else
            ' Reached when at least one code is blank. If both are blank, only the From message is
            ' shown.
            If istrFromCustID.ToString.Length = 0 Then
                ' The lengths are taken after Trim, so a code made only of spaces counts as blank.
                MsgBox("From Customer Code Blank!", MsgBoxStyle.Critical, "Change Customer Code")
                Exit Sub
            End If
            ' This check is reached only when From is non-blank, so only To can be the empty field
            ' here.
            If iStrToCustID.ToString.Length = 0 Then
                MsgBox("To Customer Code Blank!", MsgBoxStyle.Critical, "Change Customer Code")
                Exit Sub
            End If
        End If
        '
    End Sub

    ''' <summary>
    ''' Binds a command to the current transaction and adds the two named parameters that every
    ''' UPDATE in ChangeCust uses. It must be called after BeginTransaction. Called earlier, mTrans
    ''' would still be Nothing and the command would not join the transaction.
    ''' </summary>
    Private Sub AddCustIdParams(ByVal cmd As VistaDBCommand, ByVal toCustId As String, ByVal fromCustId As String)
        cmd.Transaction = mTrans
        ' The parameters are matched by name (@ToCustId, @FromCustId), not by position. The order
        ' of the two AddWithValue calls does not have to follow the order in the SQL text.
        cmd.Parameters.AddWithValue("@ToCustId", toCustId)
        cmd.Parameters.AddWithValue("@FromCustId", fromCustId)
    End Sub

    ''' <summary>
    ''' Renames the customer code in every listed table, one UPDATE at a time on SysVar.TConn. All
    ''' statements run in one transaction, so if one throws, the tables already done are rolled
    ''' back and the catch shows the error.
    ''' </summary>
    Private Sub ChangeCust()
        '
        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Change Customer Code") = MsgBoxResult.No Then
            ' Answering No returns before any control is disabled or any transaction is opened.
            ' The form is left exactly as it was.
            Exit Sub
        End If
        '
        Dim strFCustId As String = TxtFromCustCode.Text.ToString.Trim
        Dim strTCustId As String = TxtToCustCode.Text.ToString.Trim
        '
        If strFCustId.ToString.Length < 20 Then
            ' Padding happens only when the trimmed code is shorter than 20 characters. Example:
            ' "AB" is padded to width 20, while a 20-character code is used as trimmed.
            strFCustId = SysFunc.FillInSpace(strFCustId.ToString, 20)
        End If
        If strTCustId.ToString.Length < 20 Then
            strTCustId = SysFunc.FillInSpace(strTCustId.ToString, 20)
        End If
        '
        LblMsg.Visible = True
        LblMsg.Text = "Processing Customer Records...."
        ' The label is repainted now because the updates run on the UI thread, and the form will
        ' not paint again until they finish.
        LblMsg.Refresh()
        ' The cursor stays as a hand for the whole run and is set back to Default at the end.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
        '
        BtnMerge.Enabled = False
        BtnExit.Enabled = False
        TxtFromCustCode.Enabled = False
        TxtToCustCode.Enabled = False
        '
        Try
            '
            mTrans = SysVar.TConn.BeginTransaction()
            ' Each adapter only holds an UpdateCommand, which is run directly with
            ' ExecuteNonQuery. The row count it returns is ignored, so a table with no rows for
            ' the From code updates zero rows and the run carries on.
            Dim CmdUpd1 As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpd1.UpdateCommand = New VistaDBCommand("UPDATE CASH SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            ' From here on, every command is tied to mTrans through AddCustIdParams. If any one of
            ' the 19 UPDATEs throws, none of the earlier tables keep their change.
            AddCustIdParams(CmdUpd1.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpd1.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpd2 As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpd2.UpdateCommand = New VistaDBCommand("UPDATE INVOICE SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpd2.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpd2.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpd3 As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpd3.UpdateCommand = New VistaDBCommand("UPDATE TRANS SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpd3.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpd3.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpd4 As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpd4.UpdateCommand = New VistaDBCommand("UPDATE ESTIMATE SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpd4.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpd4.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpd5 As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpd5.UpdateCommand = New VistaDBCommand("UPDATE DEPOSIT SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpd5.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpd5.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpd6 As New VistaDB.Provider.VistaDBDataAdapter
            ' The CUSTOMER row is renamed here. BtnMerge_Click checked before both prompts that
            ' the To code was not on file, so this UPDATE should not create a second row with the
            ' same CUST_ID.
            CmdUpd6.UpdateCommand = New VistaDBCommand("UPDATE CUSTOMER SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpd6.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            ' CUSTOMER is renamed in the middle of the sequence. Because every statement shares
            ' one transaction, it is committed or rolled back together with the other tables,
            ' whatever its place in the order.
            CmdUpd6.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpd7 As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpd7.UpdateCommand = New VistaDBCommand("UPDATE WORDER SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpd7.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpd7.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpd8 As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpd8.UpdateCommand = New VistaDBCommand("UPDATE CCNUM SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpd8.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpd8.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpd9 As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpd9.UpdateCommand = New VistaDBCommand("UPDATE TRUCK SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpd9.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpd9.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdA As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdA.UpdateCommand = New VistaDBCommand("UPDATE CUSTAPP SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdA.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpdA.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdC As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdC.UpdateCommand = New VistaDBCommand("UPDATE DECINV SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdC.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpdC.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdD As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdD.UpdateCommand = New VistaDBCommand("UPDATE POSTINGS SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdD.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpdD.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdE As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdE.UpdateCommand = New VistaDBCommand("UPDATE SCHED SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdE.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpdE.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdJ As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdJ.UpdateCommand = New VistaDBCommand("UPDATE COLLET SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdJ.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpdJ.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdL As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdL.UpdateCommand = New VistaDBCommand("UPDATE OFFSET SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdL.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpdL.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdO As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdO.UpdateCommand = New VistaDBCommand("UPDATE CUSTDOC SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdO.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpdO.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdP As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdP.UpdateCommand = New VistaDBCommand("UPDATE TROWN SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdP.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpdP.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdQ As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdQ.UpdateCommand = New VistaDBCommand("UPDATE FEES SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdQ.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            CmdUpdQ.UpdateCommand.ExecuteNonQuery()
            '
            Dim CmdUpdR As New VistaDB.Provider.VistaDBDataAdapter
            CmdUpdR.UpdateCommand = New VistaDBCommand("UPDATE CUSTMSG SET CUST_ID = @ToCustId WHERE CUST_ID = @FromCustId", SysVar.TConn)
            AddCustIdParams(CmdUpdR.UpdateCommand, strTCustId.ToString, strFCustId.ToString)
            ' CUSTMSG is the last of the 19 tables. Commit is reached only if every preceding
            ' ExecuteNonQuery returned without throwing.
            CmdUpdR.UpdateCommand.ExecuteNonQuery()
            CmdUpdR.Dispose()
            ' Commit makes all 19 renames permanent at once. Before this point none of them is
            ' committed.
            mTrans.Commit()
            ' The success message appears while the controls are still disabled. They come back
            ' only after the user dismisses it.
            MsgBox("Customer Code Change Complete", MsgBoxStyle.OkOnly, "Change Customer Code")
            '
        Catch ex As Exception
            ' If BeginTransaction itself threw, mTrans is still Nothing, because the previous run
            ' reset it. In that case there is nothing to roll back and only the message is shown.
            If mTrans IsNot Nothing Then mTrans.Rollback()
            ' The exception text is shown as it is, and the method then continues to the cleanup
            ' below instead of leaving.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
        End Try
        ' The transaction is disposed whether it was committed or rolled back.
        If mTrans IsNot Nothing Then mTrans.Dispose()
        ' Resetting the field means a later run that fails before BeginTransaction does not roll
        ' back or dispose a transaction that has already finished.
        mTrans = Nothing
        '
        ' The controls are re-enabled after the Try block whether or not an update failed.
        BtnMerge.Enabled = True
        BtnExit.Enabled = True
        TxtFromCustCode.Enabled = True
        TxtToCustCode.Enabled = True
        ' Hiding the label again leaves the form as it was before processing, ready for another
        ' change.
        LblMsg.Visible = False
        GC.Collect()
        ' The cursor is restored after cleanup, whether the run committed or rolled back.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        '
    End Sub
End Class
