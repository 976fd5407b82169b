' Shows the DECINV decal inventory in a grid, narrows it by decal prefix, customer or unused
' status, and opens an EditDecal dialog to add or edit rows. Every search field, button and the
' unused checkbox ends in OpenDatabases, which builds one SELECT and rebinds the grid. Customer
' fields are looked up in the shared SysVar.TCustomerTable, and PostCust copies the found record
' into all three fields before the grid is refilled by that customer's code. Dialog results come
' back through the shared SysVar.iStrData and SysVar.iRetVal, so they are read right after each
' dialog closes. Option Compare Text makes every = and <> on strings in this file
' case-insensitive.
Option Compare Text
Public Class FrmDecInvent
    ''' <summary>
    ''' lDClick is set by MouseUp when the pointer is over data rows and is used up by DoubleClick.
    ''' lColChg is set by a column move or resize and decides whether closing asks to save the
    ''' layout.
    ''' </summary>
    Dim lDClick, lColChg As Boolean
    Private Sub LookCustomer()
        ' Reset to a space so that an OK result without a new value sets the field to an empty
        ' string after Trim, not to a value left by an earlier lookup.
        SysVar.iStrData = " "
        Dim LookC As New LookCust(Me.TxtSchCustCode.Text.ToString, "CUSTID")
        If LookC.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.TxtSchCustCode.Text = SysVar.iStrData.ToString.Trim()
        End If
        LookC.Dispose()
    End Sub
    Private Sub LookCustPhone()
        SysVar.iStrData = " "
        Dim LookC As New LookCust(Me.TdbPhone.Value.ToString, "PHONE")
        If LookC.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.TdbPhone.Value = SysVar.iStrData.ToString.Trim()
        End If
        LookC.Dispose()
    End Sub
    Private Sub LookCustName()
        SysVar.iStrData = " "
        Dim LookC As New LookCust(Me.TxtCustName.Text.ToString, "NAME")
        If LookC.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.TxtCustName.Text = SysVar.iStrData.ToString.Trim()
        End If
        LookC.Dispose()
    End Sub
    ''' <summary>
    ''' cSearch is matched as a prefix: "ab " becomes "AB%" for LIKE. cWhich "CODE" searches
    ''' CUST_ID; any other value searches DECAL. Callers pass " ", which trims to empty and lists
    ''' every row, or every unused row when ChkUnUsed is checked.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)

        Dim lOpened As Boolean = True
        Dim cSQLcmd, cField, cSearchp As String, DRec As New DataSet

        cField = "DECAL, CUST_ID, INSDATE, MVDATE, UNITNO, PLATENO, VEH_ID, MODEL, INVOICE, CONFIRMATION"
        cSearchp = cSearch.ToString.Trim.ToUpper

        If cSearchp.ToString.Trim.Length > 0 Then
            cSearchp = cSearchp.ToString.Trim + "%"
            ' With ChkUnUsed checked, a decal search keeps its prefix, but a "CODE" search drops
            ' the text and returns all unused rows.
            If ChkUnUsed.Checked = True Then
                If cWhich = "DECAL" Then

                    ' Unused means CUST_ID is NULL or a single space. The parentheses keep the OR
                    ' from bypassing the DECAL prefix test.
                    cSQLcmd = "SELECT " + cField.ToString + " FROM DECINV WHERE DECAL LIKE " + SysFunc.PrepareStr(cSearchp.ToString) + " AND (CUST_ID IS NULL OR CUST_ID = ' ') " + _
                              "ORDER BY DECAL"
                Else
                    cSQLcmd = "SELECT " + cField.ToString + " FROM DECINV WHERE CUST_ID IS NULL OR CUST_ID = ' ' " + _
                              "ORDER BY DECAL"
                End If
            ElseIf cWhich = "CODE" Then
                cSQLcmd = "SELECT " + cField.ToString + " FROM DECINV WHERE CUST_ID LIKE " + SysFunc.PrepareStr(cSearchp.ToString) + _
                          " ORDER BY CUST_ID"
            Else
                cSQLcmd = "SELECT " + cField.ToString + " FROM DECINV WHERE DECAL LIKE " + SysFunc.PrepareStr(cSearchp.ToString) + _
                          " ORDER BY DECAL"
            End If
        Else
            If ChkUnUsed.Checked = True Then
                cSQLcmd = "SELECT " + cField.ToString + " FROM DECINV WHERE CUST_ID IS NULL OR CUST_ID = ' ' " + _
                          "ORDER BY DECAL"
            Else
                cSQLcmd = "SELECT " + cField.ToString + " FROM DECINV ORDER BY DECAL"
            End If
        End If

        ' Success and failure both clear lOpened, so the body runs once. A new DataSet on each
        ' call makes the rebinding replace the old rows. After an error, the message box appears
        ' and the grid keeps its previous binding.
        While lOpened
            Dim TAdp As New VistaDB.Provider.VistaDBDataAdapter
            Dim TCmd As VistaDB.Provider.VistaDBCommand = Nothing
            Try
                TCmd = New VistaDB.Provider.VistaDBCommand(cSQLcmd.ToString, SysVar.TConn)
                TAdp.SelectCommand = TCmd
                TAdp.Fill(DRec, "DECINV")
                Me.DbGDecals.SetDataBinding(DRec, "DECINV", True)
                lOpened = False

            Catch myerror As Exception

                MsgBox(myerror.Message, MsgBoxStyle.Critical, "MVI Decal Database Connection - SQL Error")
                lOpened = False

            Finally
                If TCmd IsNot Nothing Then TCmd.Dispose()
                TAdp.Dispose()
            End Try
        End While

    End Sub
    ''' <summary>
    ''' Turns the action buttons off while a dialog is open so a second add, edit, delete or exit
    ''' cannot start during it.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        Me.BtnEdit.Enabled = lSet
        Me.BtnAdd.Enabled = lSet
        Me.BtnDel.Enabled = lSet
        Me.BtnBrowse.Enabled = lSet
        Me.BtnExit.Enabled = lSet

    End Sub
    ''' <summary>
    ''' The layout file name must match the DECINV.txt that Load reads when
    ''' SysFunc.ExistGridLayout("DECINV") is true.
    ''' </summary>
    Private Sub FrmDecInvent_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then

            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                Me.DbGDecals.SaveLayout(SysFunc.ReturnUserDataPath.ToString() & "DECINV.txt")
                SysFunc.SaveGridLayOut("DECINV")
            End If
        End If
        Me.DbGDecals.Dispose()
        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Outside the grid, Enter moves focus like Tab. Inside the grid, Enter is left to
    ''' DbGDecals_KeyDown, which opens the editor.
    ''' </summary>
    Private Sub FrmDecInvent_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGDecals.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub FrmDecInvent_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.ToolTip.SetToolTip(Me.TxtCustName, "Enter Customer Name you want to search Decals by")
        Me.ToolTip.SetToolTip(Me.TxtSchCustCode, "Enter Customer Code you want to search Decals by")
        Me.ToolTip.SetToolTip(Me.TdbPhone, "Enter Customer Telephone # you want to search Decals by")
        Me.ToolTip.SetToolTip(Me.TxtSchDecal, "Enter MVI Decal Number You are looking for")
        Me.ToolTip.SetToolTip(Me.BtnAdd, "Add New MVI Decal Record")
        Me.ToolTip.SetToolTip(Me.BtnEdit, "Edit MVI Decal Record Selected")
        Me.ToolTip.SetToolTip(Me.BtnDel, "Delete MVI Decal Record Highlighted")
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit MVI Decal Inventory Screen")
        Me.ToolTip.SetToolTip(Me.BtnBrowse, "View All MVI Decal Records")

        lDClick = False

        Me.TxtSchCustCode.CharacterCasing = CharacterCasing.Upper
        Me.TxtSchDecal.CharacterCasing = CharacterCasing.Upper

        ' The first fill passes a blank search, so the grid starts with the whole table.
        OpenDatabases(" ", "DECAL")

        ' The 14-character length matches the "(999) 999-9999" mask, and TdbPhone_Validating pads
        ' to the same width.
        Me.TdbPhone.MaxLength = 14
        Me.TdbPhone.EditMask = "(999) 999-9999"
        Me.TdbPhone.MaskInfo.SaveLiterals = False
        Me.TdbPhone.Value = SysFunc.RetClientDefault("PHONE")

        lColChg = False

        If SysFunc.ExistGridLayout("DECINV") = True Then
            Me.DbGDecals.LoadLayout(SysFunc.ReturnUserDataPath.ToString() & "DECINV.txt")
        End If

        Me.DbGDecals.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGDecals)

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    Private Sub BtnAdd_Click(sender As Object, e As System.EventArgs) Handles BtnAdd.Click

        ' Adding requires write access to DECAL_MAINTENANCE. After OK the full list reloads and
        ' the cursor moves to the decal key that EditDecal left in SysVar.iRetVal.
        If SysFunc.ScrAccess(SysVar.DECAL_MAINTENANCE, "W") = True Then
            Dim EditDec As New EditDecal(" ", "ADD")

            BtnSet(False)

            If EditDec.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                OpenDatabases(" ", "DECAL")
                HighlightRec(SysVar.iRetVal.ToString)
            End If
            BtnSet(True)
            EditDec.Dispose()
        End If
    End Sub
    Private Sub BtnBrowse_Click(sender As Object, e As System.EventArgs) Handles BtnBrowse.Click

        OpenDatabases(" ", "DECAL")

    End Sub
    Private Sub BtnDel_Click(sender As Object, e As System.EventArgs) Handles BtnDel.Click

        ' A Bookmark below zero means no row is selected, so nothing happens.
        If Me.DbGDecals.Bookmark >= 0 Then

            If SysFunc.ScrAccess(SysVar.DECAL_MAINTENANCE, "W") = True Then
                BtnSet(False)

                If MsgBox("Delete MVI Decal Selected?", MsgBoxStyle.YesNo, "Delete MVI Decal Record") = MsgBoxResult.Yes Then

                    Dim cDecal As String
                    ' Column 0 holds the decal. The value is trimmed and uppercased, then passed
                    ' to FillInSpace with width 15 when shorter than 20 characters; for example,
                    ' "ABC" becomes FillInSpace("ABC", 15).
                    cDecal = Me.DbGDecals(Me.DbGDecals.Bookmark, 0).ToString.Trim.ToUpper

                    If cDecal.ToString.Trim.Length < 20 Then
                        cDecal = SysFunc.FillInSpace(cDecal.ToString, 15)
                    End If

                    ' Deletes by the DECAL key. The confirmation message and reload follow without
                    ' checking a result.
                    DBFOpen.DeleteStringRecordFromTable("DECINV", "DECAL", "", "", cDecal.ToString, "", "")
                    MsgBox("MVI Decal Record Deleted!", MsgBoxStyle.Critical, "Delete MVI Decal Record")

                    OpenDatabases(" ", "DECAL")

                End If
                BtnSet(True)
            End If
        End If
    End Sub
    Private Sub BtnEdit_Click(sender As Object, e As System.EventArgs) Handles BtnEdit.Click

        If Me.DbGDecals.Bookmark >= 0 Then
            ' Unlike delete, the key is passed to EditDecal untrimmed.
            Dim cDecal As String = Me.DbGDecals(Me.DbGDecals.Bookmark, 0).ToString

            If SysFunc.ScrAccess(SysVar.DECAL_MAINTENANCE, "W") = True Then
                Dim EditDec As New EditDecal(cDecal.ToString, "EDIT")

                BtnSet(False)

                If EditDec.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    OpenDatabases(" ", "DECAL")
                    HighlightRec(SysVar.iRetVal.ToString)
                End If
                EditDec.Dispose()
                BtnSet(True)
            End If
        End If
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As System.EventArgs) Handles BtnExit.Click

        Close()

    End Sub
    Private Sub DbGDecals_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGDecals.ColMove

        lColChg = True

    End Sub
    Private Sub DbGDecals_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGDecals.ColResize

        lColChg = True

    End Sub
    ''' <summary>
    ''' A double click opens the editor only if the last mouse-up landed in the data area, so a
    ''' double click on headers or the filter bar does nothing. Clearing the flag makes the next
    ''' double click need a fresh mouse-up.
    ''' </summary>
    Private Sub DbGDecals_DoubleClick(sender As Object, e As System.EventArgs) Handles DbGDecals.DoubleClick

        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False

    End Sub
    Private Sub DbGDecals_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DbGDecals.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub
    Private Sub DbGDecals_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DbGDecals.MouseUp

        If Me.DbGDecals.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If

    End Sub
    Private Sub ChkUnUsed_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChkUnUsed.CheckedChanged

        OpenDatabases(" ", "DECAL")

    End Sub
    Private Sub TxtCustName_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtCustName.DoubleClick

        LookCustName()

    End Sub
    Private Sub TxtCustName_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtCustName.KeyDown

        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustName()
        End If

    End Sub
    ''' <summary>
    ''' The name is padded to 50 characters for the Company index search. If the current customer
    ''' record already has this company, nothing runs and the grid is not refreshed. A name that is
    ''' not found clears the field.
    ''' </summary>
    Private Sub TxtCustName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCustName.Validating
        Dim cSearch As String = Me.TxtCustName.Text.ToString.ToUpper.Trim

        If cSearch.ToString.Trim.Length > 0 Then
            cSearch = SysFunc.FillInSpace(cSearch.ToString, 50)

            If DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.ToUpper <> cSearch.ToString Then
                If SysVar.TCustomerTable.Find(("COMPANY:" + SysFunc.PrepareStr(cSearch.ToString)), "CUSTOMER_COMPANY", False, False) = True Then
                    PostCust()
                    OpenDatabases(DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString, "CODE")

                    Exit Sub
                Else
                    Me.TxtCustName.Clear()
                End If
            End If
        End If

    End Sub
    Private Sub TdbPhone_DoubleClick(sender As Object, e As System.EventArgs) Handles TdbPhone.DoubleClick

        LookCustPhone()

    End Sub
    ''' <summary>
    ''' When the value holds only three characters, such as a default area code, the caret goes to
    ''' position 4 so typing continues after it.
    ''' </summary>
    Private Sub TdbPhone_GotFocus(sender As Object, e As System.EventArgs) Handles TdbPhone.GotFocus

        If Me.TdbPhone.Value.ToString.Trim.Length = 3 Then
            Me.TdbPhone.SelectionStart = Me.TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub
    Private Sub TdbPhone_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown

        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustPhone()
        End If

    End Sub
    Private Sub TdbPhone_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim cSearch As String = Me.TdbPhone.Value.ToString.Trim

        ' More than three characters are needed to search, so a field holding only a
        ' three-character default does not trigger a lookup. The value is padded to 14 for the
        ' Phone index.
        If cSearch.ToString.Trim.Length > 3 Then
            cSearch = SysFunc.FillInSpace(cSearch.ToString, 14)

            If DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString.ToUpper <> cSearch.ToString Then
                If SysVar.TCustomerTable.Find(("PHONE:" + SysFunc.PrepareStr(cSearch.ToString)), "CUSTOMER_PHONE", False, False) = True Then
                    PostCust()
                    OpenDatabases(DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString, "CODE")

                    Exit Sub
                Else
                    Me.TdbPhone.Clear()
                End If
            End If
        End If
    End Sub
    Private Sub TxtSchCustCode_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtSchCustCode.DoubleClick

        LookCustomer()

    End Sub
    Private Sub TxtSchCustCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtSchCustCode.KeyDown

        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If

    End Sub
    ''' <summary>
    ''' The code is padded to 20 for the Cust_Id index. An unknown code clears the field. A blank
    ''' code shows a message but does not cancel validation, so focus still leaves.
    ''' </summary>
    Private Sub TxtSchCustCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchCustCode.Validating

        Dim cSearch As String = Me.TxtSchCustCode.Text.ToString.ToUpper.Trim

        If cSearch.ToString.Trim.Length > 0 Then
            cSearch = SysFunc.FillInSpace(cSearch.ToString, 20)

            If SysVar.TCustomerTable.Find("CUST_ID:" + SysFunc.PrepareStr(cSearch.ToString), "CUSTOMER_CUSTID", False, False) = True Then
                PostCust()
                OpenDatabases(DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString, "CODE")
                Exit Sub
            Else
                Me.TxtSchCustCode.Clear()
                Exit Sub
            End If
        Else
            MsgBox("Blank Customer Code.", MsgBoxStyle.Critical, "Customer Code Validation")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Reads the current record of the shared customer table, so it must run right after a
    ''' successful Find.
    ''' </summary>
    Private Sub PostCust()
        TxtSchCustCode.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString.Trim
        TdbPhone.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString.Trim
        TxtCustName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
    End Sub
    ''' <summary>
    ''' Searches the grid circularly, starting at the row after the current one and wrapping. With
    ''' count 5 and Row 3, it tests rows 4, 0, 1 and 2, then stops at 3. If nothing matches, x ends
    ''' at Rx and the selection stays where it was. Column 0 is compared trimmed and
    ''' case-insensitively.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim count, Rx As Integer

        count = Me.DbGDecals.Splits(0).Rows.Count
        Rx = Me.DbGDecals.Row

        ' An empty grid returns here, before Mod count could divide by zero.
        If count = 0 Then
            Exit Sub
        End If

        Dim x As Integer = ((Rx + 1) Mod count)
        While x <> Rx
            If Me.DbGDecals(x, 0).ToString().ToString.Trim = cCode.ToString.Trim Then
                Exit While
            End If
            x = ((x + 1) Mod count)
        End While

        Me.DbGDecals.Row = x

    End Sub
    Private Sub TxtSchDecal_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchDecal.Validating

        ' Uppercasing is not needed here because OpenDatabases uppercases the search text itself.
        Dim cSearch As String = Me.TxtSchDecal.Text.ToString.Trim

        If cSearch.ToString.Length > 0 Then
            OpenDatabases(cSearch.ToString, "DECAL")
        End If
    End Sub
    Private Sub DbGDecals_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGDecals.FormatText
        ' The query returns ten fields (indices 0–9), so index 10 is a column the query does not
        ' fill. Its text becomes the 1-based row number; for example, row 0 shows "1".
        If e.ColIndex = 10 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
