' Recalculates selling prices on parts inventory items from each item's cost and up to four
' markups. On load the markup boxes are filled from the system defaults in SYSVALUE. Entering a
' valid category code replaces those values with that category's markups from PARTCAT. Proceed
' then walks the PARTS table, skipping inactive items when Current is checked and items outside
' the entered category, and writes cost plus markup times cost into up to four price fields,
' locking, posting and unlocking each row. Option Compare Text makes the category comparison in
' that loop ignore case.
Option Compare Text

Imports VistaDB.Provider
Imports VistaDB

Public Class ChpPartsPrice

    Private Sub LookPartCat()

        ' Set to a single space before the dialog opens; on OK the text box takes whatever
        ' SysVar.iStrData holds afterwards, and on any other result the text is left as it was.
        SysVar.iStrData = " "
        '===Utility look up code
        Dim myLook As LookPCat
        '===Enter criteria to search
        myLook = New LookPCat(Me.TxtCatCode.Text.ToString())
        If myLook.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.TxtCatCode.Text = SysVar.iStrData.ToString()
        End If
        myLook.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the four markup boxes from SYSVALUE. If the query fails, the message is shown and the
    ''' boxes keep their current values.
    ''' </summary>
    Private Sub LoadPMarkupDefaults()

        Dim AdoLoc As New DataSet
        Dim strLoc As String
        strLoc = "SELECT PMARKUP, PMARKUP1, PMARKUP2, PMARKUP3 FROM SYSVALUE"
        Try
            Dim cmdToExecute As VistaDBCommand = New VistaDBCommand(strLoc.ToString, SysVar.TConn)
            Dim DataAdapter As New VistaDBDataAdapter With {.SelectCommand = cmdToExecute}
            ' Open connection.
            DataAdapter.Fill(AdoLoc, "SYSVALUE")
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "System Defaults Database Connection - SQL Error")
            AdoLoc.Dispose()
            Exit Sub
        End Try
        Dim J As Integer
        ' If the table has several rows the last one wins, and with no rows the boxes are left
        ' untouched.
        For J = 0 To AdoLoc.Tables("SYSVALUE").Rows.Count - 1     ' Step 1
            Me.C1NPMarkup.Value = AdoLoc.Tables("SYSVALUE").Rows(J).Item("PMARKUP")
            Me.C1NPMarkup1.Value = AdoLoc.Tables("SYSVALUE").Rows(J).Item("PMARKUP1")
            Me.C1NPMarkup2.Value = AdoLoc.Tables("SYSVALUE").Rows(J).Item("PMARKUP2")
            Me.C1NPMarkup3.Value = AdoLoc.Tables("SYSVALUE").Rows(J).Item("PMARKUP3")
        Next
        AdoLoc.Dispose()

    End Sub

    Private Sub ChpPartsPrice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '== Collect memory on close screen()	
        GC.Collect()
    End Sub

    Private Sub ChpPartsPrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control as Tab would, and the key press is suppressed so
        ' the Enter itself is not passed on.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub ChpPartsPrice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ToolTip.SetToolTip(ChkCurrent, "Check - Apply Changes to current items only.")
        ToolTip.SetToolTip(TxtCatCode, "Enter Parts Category Code. Press F5 or Double Click to Select from Parts Category Table. Leave Blank for all. Enter Code to change price for.")
        ToolTip.SetToolTip(C1NPMarkup, "Enter Default Price Markup on Parts Inventory Items Fleet Price.")
        ToolTip.SetToolTip(C1NPMarkup1, "Enter Default Price Markup on Parts Inventory Items PRICE 1.")
        ToolTip.SetToolTip(C1NPMarkup2, "Enter Default Price Markup on Parts Inventory Items PRICE 2.")
        ToolTip.SetToolTip(C1NPMarkup3, "Enter Default Price Markup on Parts Inventory Items PRICE 3.")
        ToolTip.SetToolTip(BtnProceed, "Proceed and change prices on all Items on file and Exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Change Parts Items Price Change Screen")

        ' Codes are typed in upper case, which is also how the validation query receives them.
        TxtCatCode.CharacterCasing = CharacterCasing.Upper

        ChkCurrent.Checked = True

        ' Called last, so the markup boxes start out showing the system defaults.
        LoadPMarkupDefaults()

    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' Exit returns the same OK result as a completed update, so the caller cannot tell the two
        ' apart.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub BtnProceed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnProceed.Click

        Dim iReply As MsgBoxResult
        iReply = MsgBox("If Current is checked then Current item prices will be changed. Are you Sure you want change price on all Inventory Items on File?", MsgBoxStyle.YesNo, "Change Price on all Items on File")
        ' Only an explicit No stops the update.
        If iReply = MsgBoxResult.No Then Exit Sub

        ' Inputs and buttons stay disabled while the table is processed, so the markups and filter
        ' cannot change mid-run.
        C1NPMarkup.Enabled = False
        C1NPMarkup1.Enabled = False
        C1NPMarkup2.Enabled = False
        C1NPMarkup3.Enabled = False

        ChkCurrent.Enabled = False
        BtnProceed.Enabled = False
        BtnExit.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        Dim FrmStatus As New FrmStatus()

        FrmStatus.Show("Updating Price on Parts Items.... Please wait.....")

        Dim strPart As String
        strPart = TxtCatCode.Text.ToString().Trim()

        Dim dPvalue, dCost As Double
        Dim bOK As Boolean

        Dim Tbl As VistaDB.DDA.IVistaDBTable
        Tbl = DBFOpen.OpenOneFile("PARTS")
        ' Items are visited in PARTS_PARTNO index order.
        Tbl.ActiveIndex = "PARTS_PARTNO"
        Tbl.First()

        While Not Tbl.EndOfTable

            ' An item starts as eligible and is ruled out by either filter. A blank category code
            ' means every category qualifies.
            bOK = True

            If ChkCurrent.Checked Then
                If Not DBFOpen.GetBooleanData(Tbl, "Active") Then
                    bOK = False
                End If
            End If

            If bOK Then
                If TxtCatCode.Text.ToString.Trim.Length > 0 Then
                    If TxtCatCode.Text.ToString.Trim <> DBFOpen.GetStrData(Tbl, "CatCode").ToString.Trim Then
                        bOK = False
                    End If
                End If
            End If

            ' Cost is read before the lock is taken. Items whose cost is zero are never locked or
            ' changed.
            dCost = DBFOpen.GetDoubleData(Tbl, "Cost")

            ' And and AndAlso are evaluated left to right here, so LockRecord is only attempted
            ' when the item passed the filters and has a nonzero cost. If the lock fails, the item
            ' is skipped.
            If bOK And dCost <> 0 AndAlso DBFOpen.LockRecord(Tbl, "Parts Inventory Item") Then

                dPvalue = C1NPMarkup.Value

                ' Markup is a fraction of cost. For example, cost 10.00 with markup 0.25 gives
                ' 0.25 × 10 = 2.5, plus 10 = 12.50. A zero markup leaves that price field as it
                ' was.
                If dPvalue <> 0 Then
                    dPvalue = dPvalue * dCost
                    dPvalue = dPvalue + dCost
                    Tbl.PutDouble("FleetPrice", Math.Round(dPvalue, 2))
                End If

                dPvalue = C1NPMarkup1.Value

                If dPvalue <> 0 Then
                    dPvalue = dPvalue * dCost
                    dPvalue = dPvalue + dCost
                    Tbl.PutDouble("Price", Math.Round(dPvalue, 2))
                End If

                dPvalue = C1NPMarkup2.Value

                If dPvalue <> 0 Then
                    dPvalue = dPvalue * dCost
                    dPvalue = dPvalue + dCost
                    Tbl.PutDouble("Price2", Math.Round(dPvalue, 2))
                End If

                dPvalue = C1NPMarkup3.Value

                If dPvalue <> 0 Then
                    dPvalue = dPvalue * dCost
                    dPvalue = dPvalue + dCost
                    Tbl.PutDouble("Price3", Math.Round(dPvalue, 2))
                End If

                ' Post writes the changed price fields before the row lock is released by its row
                ' id.
                Tbl.Post()
                Tbl.Unlock(Tbl.CurrentRow.RowId)
            End If
            ' The cursor advances whether or not the item was updated.
            Tbl.Next()
        End While

        ' The table is closed before the controls are re-enabled and the form is dismissed with
        ' OK.
        Tbl.Close()
        Tbl.Dispose()

        Cursor.Current = Cursors.Default
        FrmStatus.Dispose()

        C1NPMarkup.Enabled = True
        C1NPMarkup1.Enabled = True
        C1NPMarkup2.Enabled = True
        C1NPMarkup3.Enabled = True
        ChkCurrent.Enabled = True
        BtnProceed.Enabled = True
        BtnExit.Enabled = True

        MsgBox("Inventory Items Updated with New prices", MsgBoxStyle.Information, "Update Inventory Selling Price")
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub TxtCatCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCatCode.DoubleClick
        LookPartCat()
    End Sub

    Private Sub TxtCatCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCatCode.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F5 Then
            e.Handled = True
            ' F5 and a double click both open the same category lookup.
            LookPartCat()
        End If
    End Sub

    ''' <summary>
    ''' A blank code is accepted and means all categories. Otherwise the code must exist in PARTCAT.
    ''' When it does, its description is shown and its four markups overwrite whatever is in the
    ''' markup boxes. Clearing the code does not bring back the system defaults.
    ''' </summary>
    Private Sub TxtCatCode_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCatCode.Validating
        Dim strCode As String
        strCode = TxtCatCode.Text.ToString.ToUpper.Trim
        LblCatCode.ResetText()
        If strCode.ToString.Trim.Length > 0 Then
            ' The trimmed code goes through SysFunc.FillInSpace with width 20 before it is used as
            ' the query parameter.
            strCode = SysFunc.FillInSpace(strCode.ToString, 20)
            Dim bResult As Boolean = True
            Dim AdoLoc As New DataSet
            Dim strLoc As String
            strLoc = "SELECT CATCODE, CATDESC, PMARKUP, PMARKUP1, PMARKUP2, PMARKUP3 FROM PARTCAT WHERE CATCODE = @CATCODE"
            ' The query is retried until it succeeds or the user picks Cancel. Cancel leaves focus
            ' in the code box.
            While bResult
                Try
                    Dim cmdToExecute As VistaDBCommand = New VistaDBCommand(strLoc.ToString, SysVar.TConn)
                    cmdToExecute.Parameters.AddWithValue("@CATCODE", strCode.ToString)
                    Dim DataAdapter As New VistaDBDataAdapter With {.SelectCommand = cmdToExecute}
                    ' Open connection.
                    DataAdapter.Fill(AdoLoc, "PARTCAT")
                    bResult = False
                    DataAdapter.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Category Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        AdoLoc.Dispose()
                        e.Cancel = True
                        Exit Sub
                    End If
                End Try
            End While
            Dim bOK As Boolean
            bOK = False
            Dim J As Integer
            For J = 0 To AdoLoc.Tables("PARTCAT").Rows.Count - 1     ' Step 1
                bOK = True
                Me.LblCatCode.Text = AdoLoc.Tables("PARTCAT").Rows(J).Item("CATDESC").ToString.Trim
                Me.C1NPMarkup.Value = AdoLoc.Tables("PARTCAT").Rows(J).Item("PMARKUP")
                Me.C1NPMarkup1.Value = AdoLoc.Tables("PARTCAT").Rows(J).Item("PMARKUP1")
                Me.C1NPMarkup2.Value = AdoLoc.Tables("PARTCAT").Rows(J).Item("PMARKUP2")
                Me.C1NPMarkup3.Value = AdoLoc.Tables("PARTCAT").Rows(J).Item("PMARKUP3")

            Next
            AdoLoc.Dispose()
            ' No matching row: the code is cleared and focus is kept, so an unknown category can
            ' never be used for the update.
            If bOK = False Then
                MsgBox("Parts Category Code NOT on File.", MsgBoxStyle.Critical, "Parts Category Code Validation")
                Me.TxtCatCode.Clear()
                e.Cancel = True
            End If
        End If

    End Sub

End Class
