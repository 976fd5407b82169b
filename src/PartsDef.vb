' Edits the single system-defaults record that holds the parts settings: next purchase order
' number, next return request number, four markup values and the payable-on-receipt flag. On load,
' tooltips are set and LoadSysRec copies the record into the controls. When focus leaves either
' number field, its Validating handler checks that number against the PO or PARTRET file and may
' replace it. Save locks the record, writes every field, posts, unlocks and closes with OK. Cancel
' closes without writing.
Imports System.ComponentModel

Public Class PartsDef
    Private Sub LoadSysRec()

        ' If the defaults table is empty, one blank row is inserted and posted so that First and
        ' the reads below always have a row.
        If SysVar.TSysValueTable.RowCount = 0 Then
            SysVar.TSysValueTable.Insert()
            SysVar.TSysValueTable.Post()
        End If

        SysVar.TSysValueTable.First()

        C1NPONum.Value = DBFOpen.GetInt64Data(SysVar.TSysValueTable, "PoNum")
        C1NRetNum.Value = DBFOpen.GetInt64Data(SysVar.TSysValueTable, "RetNum")
        C1NPMarkup.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "PMarkUp")
        C1NPMarkup1.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "PMarkUp1")
        C1NPMarkup2.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "PMarkUp2")
        C1NPMarkup3.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "PMarkUp3")
        ChkPoToPayable.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "PoToPayable")

        ChkPoToPayable.Focus()
    End Sub

    Private Sub PartsDef_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter behaves like Tab and moves to the next control. SuppressKeyPress stops the Enter key
    ''' from also reaching the focused control.
    ''' </summary>
    Private Sub PartsDef_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PartsDef_Load(sender As Object, e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(C1NPONum, "Enter Next Parts Purchase Order Number (PO #)")
        ToolTip.SetToolTip(C1NRetNum, "Enter Next Parts / Core Return Request Number (R.R #)")
        ToolTip.SetToolTip(ChkPoToPayable, "Check - Create Payable Invoice when Parts Purchase Order is complete (received).")
        ToolTip.SetToolTip(C1NPMarkup, "Enter Default Price Markup on Parts Inventory Items Fleet Price.")
        ToolTip.SetToolTip(C1NPMarkup1, "Enter Default Price Markup on Parts Inventory Items PRICE 1.")
        ToolTip.SetToolTip(C1NPMarkup2, "Enter Default Price Markup on Parts Inventory Items PRICE 2.")
        ToolTip.SetToolTip(C1NPMarkup3, "Enter Default Price Markup on Parts Inventory Items PRICE 3.")
        ToolTip.SetToolTip(BtnSave, "Save Parts Default and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit System Parts Defaults Screen")

        LoadSysRec()

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Setting DialogResult closes the form when it is shown with ShowDialog. Nothing is
        ' written in that case.
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        ' Moves to the same first row that LoadSysRec read, so the lock and the writes below apply
        ' to that row.
        SysVar.TSysValueTable.First()
        ' If the lock is refused, nothing is written and the dialog stays open.
        If DBFOpen.LockRecord(SysVar.TSysValueTable, "System Defaults Record") Then             ' lock sys record.
            SysVar.TSysValueTable.PutBoolean("PoToPayable", ChkPoToPayable.Checked)
            SysVar.TSysValueTable.PutDouble("PMarkUp", C1NPMarkup.Value)
            SysVar.TSysValueTable.PutDouble("PMarkUp1", C1NPMarkup1.Value)
            SysVar.TSysValueTable.PutDouble("PMarkUp2", C1NPMarkup2.Value)
            SysVar.TSysValueTable.PutDouble("PMarkUp3", C1NPMarkup3.Value)

            SysVar.TSysValueTable.PutInt64("PoNum", C1NPONum.Value)
            SysVar.TSysValueTable.PutInt64("RetNum", C1NRetNum.Value)

            SysVar.TSysValueTable.Post()
            ' After Post, this releases the lock taken by LockRecord, using the current row's
            ' RowId.
            SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId) ' unlock SysVar records now.
            DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub C1NPONum_Validating(sender As Object, e As CancelEventArgs) Handles C1NPONum.Validating


        ' The entered number is checked against the last record in PO_PONUM index order. For
        ' example, suppose the last record holds 120. Entering 105, which is on file, shows the
        ' message and the field becomes 120. Entering 120 keeps it. Entering 130, which is not on
        ' file, keeps it. Entering 0 makes the field 120 without a message. e.Cancel is never set,
        ' so focus can always leave the field.
        Dim XPONum As Int64 = C1NPONum.Value

        ' The PO file is opened for each validation and closed and disposed at the end of the
        ' handler.
        Dim PartsPOTable = DBFOpen.OpenOneFile("PO")

        If XPONum > 0 Then
            If PartsPOTable.Find("PONUM:" & XPONum, "PO_PONUM", False, False) Then ' Found it - is it the last one - else find the last one and use it.
                PartsPOTable.ActiveIndex = "PO_PONUM"
                PartsPOTable.Last()

                ' The match was found, but the record now positioned is the last one. Only a
                ' number equal to that last number is accepted.
                If XPONum <> DBFOpen.GetInt64Data(PartsPOTable, "PoNum") Then
                    ' Reset PO Number to last PO on file.
                    MsgBox("Parts Purchase Order Number Already on File. Resetting to Last P.O number on File.", vbCritical, "Set Next P.O Number")

                    PartsPOTable.ActiveIndex = "PO_PONUM"
                    PartsPOTable.Last()
                    C1NPONum.Value = DBFOpen.GetInt64Data(PartsPOTable, "PoNum")
                End If
            End If
        Else
            ' Use Last PO on file. 
            PartsPOTable.ActiveIndex = "PO_PONUM"
            PartsPOTable.Last()
            C1NPONum.Value = DBFOpen.GetInt64Data(PartsPOTable, "PoNum")
        End If

        PartsPOTable.Close()
        PartsPOTable.Dispose()

    End Sub

    ''' <summary>
    ''' Follows the same rules as C1NPONum_Validating, but uses the PARTRET file, its RETNUM key and
    ''' the PARTRET_RETNUM index.
    ''' </summary>
    Private Sub C1NRetNum_Validating(sender As Object, e As CancelEventArgs) Handles C1NRetNum.Validating

        Dim XRetNum As Int64 = CInt(C1NRetNum.Value)

        Dim PartsRetTable = DBFOpen.OpenOneFile("PARTRET")

        If XRetNum > 0 Then
            ' A return number that is not on file is kept as entered. A non-positive entry falls
            ' through to the Else branch and takes the last number on file.
            If PartsRetTable.Find("RETNUM:" & XRetNum, "PARTRET_RETNUM", False, False) Then ' Found it - is it the last one - else find the last one and use it.
                PartsRetTable.ActiveIndex = "PARTRET_RETNUM"
                PartsRetTable.Last()

                If XRetNum <> DBFOpen.GetInt64Data(PartsRetTable, "RETNum") Then
                    ' Reset RR Number to last RR on file.
                    MsgBox("Parts Returns Request Number Already on File. Resetting to Last R.R number on File.", vbCritical, "Set Next R.R Number")

                    PartsRetTable.ActiveIndex = "PARTRET_RETNUM"
                    PartsRetTable.Last()
                    C1NRetNum.Value = DBFOpen.GetInt64Data(PartsRetTable, "RetNum")
                End If
            End If
        Else
            ' Use Last RetNum on file. 
            PartsRetTable.ActiveIndex = "PARTRET_RETNUM"
            PartsRetTable.Last()
            C1NRetNum.Value = DBFOpen.GetInt64Data(PartsRetTable, "RetNum")
        End If

        PartsRetTable.Close()
        PartsRetTable.Dispose()

    End Sub

End Class
