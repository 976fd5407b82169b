' Shows and maintains one customer's deposit and pre-payment records. A grid lists the customer's
' DEPOSIT rows, and a panel of fields shows the row under the grid cursor. Grid cursor changes,
' sorts, filters, deletes and saves all read the deposit id from grid column 6 into nDepId.
' LoadDepRec then looks that id up in the DEPOSIT table opened at load and fills the panel. Add
' and Edit unlock the panel through BtnSet(True), and Save writes the panel back to that table,
' re-queries the grid and moves to the saved row. Option Compare Text makes the "VIEW" mode tests
' case-insensitive.
Option Compare Text
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Engine
Imports VistaDB.Provider
Imports System.ComponentModel
Public Class Deposit

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Customer id, padded by FillInSpace to width 20 in Deposit_Load; that padded value is the one
    ''' passed to the query and written to new rows.
    ''' </summary>
    Dim cCustId As String
    ''' <summary>
    ''' Id of the deposit shown in the panel, taken from grid column 6; 0 when the grid has no
    ''' current row.
    ''' </summary>
    Dim nDepId As Int64
    ''' <summary>
    ''' True between Add and Save or Cancel, so that LoadDepRec blanks the panel and BtnSave_Click
    ''' inserts a new row instead of updating one.
    ''' </summary>
    Dim lNewRec As Boolean
    Dim dsDep As DataSet
    ''' <summary>
    ''' Set by a mouse-up over the grid's data area, and consumed and reset by the next
    ''' double-click.
    ''' </summary>
    Dim lDClick As Boolean
    Dim cMode As String
    ''' <summary>
    ''' Amount and applied values as last loaded, used by the two Validating handlers to undo an
    ''' entry that breaks the amount/applied rule.
    ''' </summary>
    Dim nCheqAmt, nApplied As Double

    ''' <summary>
    ''' DEPOSIT table opened in Deposit_Load; LoadDepRec and BtnSave_Click position on rows in it,
    ''' and it is closed when the form closes.
    ''' </summary>
    Dim TDEPTable As IVistaDBTable

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Supplies the customer id and the mode string, which Deposit_Load and LoadDepRec read; the
    ''' mode "VIEW" hides the Add, Edit and Delete buttons.
    ''' </summary>
    Friend Sub New(ByVal cC As String, ByVal cM As String)

        Me.New()

        ' Add any initialization after the InitializeComponent() call.
        cCustId = cC.ToString()
        cMode = cM.ToString()
    End Sub

    ''' <summary>
    ''' Keeps retrying while Retry is chosen, so a lasting error shows its message again on each
    ''' pass until Cancel is chosen.
    ''' </summary>
    Private Sub OpenDatabases()

        Dim lOpen As Boolean = True

        While lOpen = True
            Try
                'POPULATE THE DEPOSIT DATABASE    
                Dim da As VistaDBDataAdapter
                da = New VistaDBDataAdapter()
                da.SelectCommand = New VistaDBCommand("SELECT * FROM DEPOSIT WHERE CUST_ID = @CustId ORDER BY DEPDATE", SysVar.TConn)
                da.SelectCommand.Parameters.AddWithValue("@CustId", cCustId.ToString())
                dsDep = New DataSet()
                da.Fill(dsDep, "DEPOSIT")
                DbGDep.SetDataBinding(dsDep, "DEPOSIT", True)
                lOpen = False
                da.Dispose()
                ' A negative bookmark means the query returned no rows, so id 0 is loaded; unless
                ' a row has that id, the panel is cleared.
                If DbGDep.Bookmark < 0 Then
                    nDepId = 0
                    LoadDepRec()
                Else
                    ' Column 6 of the grid holds the deposit id used as the lookup key.
                    nDepId = Val(DbGDep(DbGDep.Bookmark, 6).ToString())
                    LoadDepRec()
                End If
            Catch oExcept As Exception
                If MsgBox(oExcept.Message & " " & oExcept.StackTrace, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "Deposit / Pre-payment Database Connection - SQL Error") = MsgBoxResult.Cancel Then lOpen = False
            End Try
        End While

    End Sub

    ''' <summary>
    ''' Fills the payment-type combo from PAYTYPE, with the same retry-on-error loop as
    ''' OpenDatabases.
    ''' </summary>
    Private Sub LoadPayType()

        Dim lOpen As Boolean = True
        'Load pay type table
        Dim dsPay As New DataSet()

        While lOpen = True
            Try
                'POPULATE THE PAYTYPE DATABASE    
                Dim da As VistaDBDataAdapter
                da = New VistaDBDataAdapter()
                da.SelectCommand = New VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", SysVar.TConn)
                da.Fill(dsPay, "PAYTYPE")
                lOpen = False
                da.Dispose()
            Catch oExcept As Exception
                If MsgBox(oExcept.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOpen = False
                    ' On Cancel an empty PAYTYPE table is added, so the loop below finds the table
                    ' and adds no items instead of failing.
                    If Not dsPay.Tables.Contains("PAYTYPE") Then dsPay.Tables.Add("PAYTYPE")
                End If
            End Try
        End While
        For ix As Integer = 0 To dsPay.Tables("PAYTYPE").Rows.Count - 1
            CmbPayType.Items.Add(dsPay.Tables("PAYTYPE").Rows(ix).Item("PAYTYPE").ToString())
        Next
        ' The exact match includes the trailing spaces of the literal; if no item matches, the
        ' index is -1 and no type is selected.
        CmbPayType.SelectedIndex = CmbPayType.FindStringExact("CHEQUE              ")
        dsPay.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the panel from the DEPOSIT row whose id is nDepId, or blanks it for a new record or a
    ''' missed lookup. The values read are also recorded in nCheqAmt and nApplied.
    ''' </summary>
    Private Sub LoadDepRec()
        ' Reset first, so a blank or missing record leaves zero as the fallback value for the
        ' Validating handlers.
        nCheqAmt = 0.0
        nApplied = 0.0
        If lNewRec = True Then
            C1NAmount.Value = 0
            C1NBalance.Value = 0
            C1NApplied.Value = 0
            TxtNotes.Clear()
            TxtCheq.Clear()
            C1DCheqDate.Value = Now().Date
            C1DDepDate.Value = Now().Date
        Else
            ' Positions TDEPTable on the row by the DEPOSIT_DEPID index; BtnSave_Click relies on
            ' the same lookup before an update.
            If TDEPTable.Find("DEPID:" & nDepId, "DEPOSIT_DEPID", False, False) Then
                TxtNotes.Text = DBFOpen.GetStrData(TDEPTable, "Notes").ToString().Trim()
                C1NAmount.Value = DBFOpen.GetDoubleData(TDEPTable, "Amount")
                C1NApplied.Value = DBFOpen.GetDoubleData(TDEPTable, "Applied")
                C1NBalance.Value = DBFOpen.GetDoubleData(TDEPTable, "Balance")
                TxtCheq.Text = DBFOpen.GetStrData(TDEPTable, "Cheq").ToString().Trim()
                ' Null dates are shown as empty pickers instead of a default date, and
                ' BtnSave_Click writes an empty picker back as null.
                If TDEPTable.Get("DepDate").IsNull = True Then
                    C1DDepDate.ValueIsDbNull = True
                Else
                    C1DDepDate.Value = TDEPTable.Get("DepDate").Value
                End If
                If TDEPTable.Get("CheqDate").IsNull = True Then
                    C1DCheqDate.ValueIsDbNull = True
                Else
                    C1DCheqDate.Value = TDEPTable.Get("CheqDate").Value
                End If
                nCheqAmt = DBFOpen.GetDoubleData(TDEPTable, "Amount")
                nApplied = DBFOpen.GetDoubleData(TDEPTable, "Applied")
                ' FindString matches a prefix, so it selects the first combo item that starts with
                ' the stored pay type, or -1 if none does.
                CmbPayType.SelectedIndex = CmbPayType.FindString(DBFOpen.GetStrData(TDEPTable, "PayType").ToString())
            Else
                C1NAmount.Value = 0
                C1NBalance.Value = 0
                C1NApplied.Value = 0
                TxtNotes.Clear()
                TxtCheq.Clear()
                C1DCheqDate.Value = Now().Date
                C1DDepDate.Value = Now().Date
            End If
        End If
        ' In view mode every input stays disabled after each load, whatever BtnSet has set.
        If cMode.ToString().Trim() = "VIEW" Then
            TxtNotes.Enabled = False
            C1NAmount.Enabled = False
            C1NApplied.Enabled = False
            TxtCheq.Enabled = False
            C1DDepDate.Enabled = False
            C1DCheqDate.Enabled = False
            CmbPayType.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' True enters editing: record buttons and the grid are locked and Save and Cancel appear.
    ''' False restores browsing.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        DbGDep.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtNotes.Enabled = lSet
        C1NAmount.Enabled = lSet
        C1NApplied.Enabled = lSet
        C1DDepDate.Enabled = lSet
        C1DCheqDate.Enabled = lSet
        TxtCheq.Enabled = lSet
        C1NBalance.Enabled = lSet
        CmbPayType.Enabled = lSet

    End Sub

    ''' <summary>
    ''' Releases the loaded dataset and closes the DEPOSIT table opened in Deposit_Load.
    ''' </summary>
    Private Sub Deposit_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        dsDep.Dispose()
        cCustId = Nothing
        nDepId = Nothing
        lNewRec = Nothing
        lDClick = Nothing
        cMode = Nothing
        nCheqAmt = Nothing
        nApplied = Nothing
        TDEPTable.Close()
        TDEPTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub Deposit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter moves focus to the next control like Tab, and the key itself is swallowed.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The order matters: the table must be open and the combo filled before OpenDatabases calls
    ''' LoadDepRec, which uses both.
    ''' </summary>
    Private Sub Deposit_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        TDEPTable = DBFOpen.OpenOneFile("DEPOSIT")

        ToolTip.SetToolTip(C1NAmount, "Enter Deposit/Pre-Payment Amount.")
        ToolTip.SetToolTip(BtnAdd, "Add New Deposit / Pre-Payment Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Deposit / Pre-Payment Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Deposit / Pre-Payment Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Deposit / Pre-Payment Screen")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes/Remarks")
        ToolTip.SetToolTip(TxtCheq, "Enter Cheque Number or Credit Card Number")
        ToolTip.SetToolTip(C1NApplied, "Calculated amount applied to outstanding invoices")
        ToolTip.SetToolTip(CmbPayType, "Selected Deposit / Pre-Payment type.")
        ToolTip.SetToolTip(C1DDepDate, "Enter Date of this Deposit / Pre-Payment")
        ToolTip.SetToolTip(C1DCheqDate, "Enter Cheque Date")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Deposit / Pre-Payment Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        LoadPayType()

        nDepId = 0
        nApplied = 0.0
        nCheqAmt = 0.0
        lDClick = False
        lNewRec = False
        cCustId = cCustId.ToString().Trim()
        cCustId = SysFunc.FillInSpace(cCustId.ToString(), 20)
        LblCustName.Text = cCustId.ToString().Trim() & "  " & DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString(), "COMPANY", "")
        BtnSet(False)
        If cMode.ToString() = "VIEW" Then
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False
            BtnExit.Text = "E&xit"
            ' Places the exit button's left edge 47 pixels left of the form's midpoint; a 600-wide
            ' form gives Left 253.
            Dim MyVal As Integer = Me.Size.Width / 2
            BtnExit.Left = MyVal - 47
        End If
        OpenDatabases()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Without write access to AR maintenance, the form stays in browse mode.
        If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        BtnSet(True)
        ' Set before LoadDepRec so the panel is blanked for entry.
        lNewRec = True
        LoadDepRec()
        CmbPayType.Focus()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel reloads nDepId's saved values over any unsaved edits.
        lNewRec = False
        LoadDepRec()
        BtnSet(False)
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        lNewRec = False
        If DbGDep.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") = False Then
                Exit Sub
            End If
            Dim dlgResult As MsgBoxResult
            dlgResult = MsgBox("Delete Deposit / Pre-Payment Record Selected?", MsgBoxStyle.YesNo, "Delete Deposit / Pre-Payment Record")
            If dlgResult = MsgBoxResult.Yes Then
                ' The id is read from the selected grid row, not from nDepId, so the highlighted
                ' row is what gets deleted.
                Dim nCode As Int64 = Val(DbGDep(DbGDep.Bookmark, 6).ToString())
                DBFOpen.DeleteInt64RecordFromTable("DEPOSIT", "DEPID", nCode)
                ' Re-queries so the deleted row leaves the grid, then reloads whichever row is now
                ' current.
                OpenDatabases()
                If DbGDep.Bookmark < 0 Then
                    nDepId = 0
                    LoadDepRec()
                Else
                    nDepId = Val(DbGDep(DbGDep.Bookmark, 6).ToString())
                    LoadDepRec()
                End If
                MsgBox("Deposit / Pre-Payment Record Deleted!", MsgBoxStyle.Critical, "Delete Deposit / Pre-Payment Record")
            End If
            BtnSet(False)
        End If
    End Sub


    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click
        If DbGDep.Bookmark >= 0 Then
            ' Uses the balance of the record shown in the panel; a zero or negative balance blocks
            ' editing with the message below.
            If C1NBalance.Value > 0 Then
                nDepId = Val(DbGDep(DbGDep.Bookmark, 6).ToString())
                If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") = False Then
                    Exit Sub
                End If
                lNewRec = False
                LoadDepRec()
                BtnSet(True)
                CmbPayType.Focus()
            Else
                MsgBox("Cannot Edit Deposit / Pre-Payment already applied to Outstanding Invoice(s).", MsgBoxStyle.Information, "Edit Deposit / Pre-Payment Record")
            End If
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Holds the id that was saved, either the existing nDepId or the newly issued id, for the
        ' re-query and highlight at the end.
        Dim nTmpCode As Int64 = nDepId

        If lNewRec = True Then
            ' The new id is obtained before Insert and stored with the customer id; ZeroBal is
            ' recomputed from the balance further down.
            nTmpCode = SysFunc.ReturnNextInt64Id("DEPOSIT", "DEPID")
            TDEPTable.Insert()
            TDEPTable.PutInt64("DepId", nTmpCode)
            TDEPTable.PutString("Cust_Id", cCustId.ToString())
            TDEPTable.PutBoolean("ZeroBal", False)
            nDepId = nTmpCode
        Else
            If TDEPTable.Find("DEPID:" & nDepId, "DEPOSIT_DEPID", False, False) = False Then
                MsgBox("Deposit / Pre-Payment Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Deposit / Pre-Payment Record")
                Exit Sub
            Else
                ' An existing row must be found and locked before any field is written; either
                ' failure leaves the record untouched.
                If DBFOpen.LockRecord(TDEPTable, "Customer Deposits Record") = False Then
                    MsgBox("Deposit / Pre-Payment record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Deposit / Pre-Payment Record")
                    Exit Sub
                End If
            End If
        End If
        TDEPTable.PutDouble("Amount", C1NAmount.Value)
        TDEPTable.PutString("Cheq", TxtCheq.Text.ToString().Trim())
        TDEPTable.PutString("Notes", TxtNotes.Text.ToString().Trim())
        TDEPTable.PutDouble("Applied", C1NApplied.Value)
        TDEPTable.PutDouble("Balance", C1NBalance.Value)
        TDEPTable.PutString("PayType", CmbPayType.Text.ToString().Trim())
        If C1DDepDate.ValueIsDbNull = False Then
            TDEPTable.PutDateTime("DepDate", C1DDepDate.Value)
        Else
            TDEPTable.PutNull("DepDate")
        End If
        If C1DCheqDate.ValueIsDbNull = False Then
            TDEPTable.PutDateTime("CheqDate", C1DCheqDate.Value)
        Else
            TDEPTable.PutNull("CheqDate")
        End If
        ' ZeroBal mirrors the balance; for example, amount 200 with 200 applied gives balance 0,
        ' so ZeroBal is True.
        If C1NBalance.Value = 0 Then
            TDEPTable.PutBoolean("ZeroBal", True)
        Else
            TDEPTable.PutBoolean("ZeroBal", False)
        End If
        TDEPTable.PutString("UserId", SysVar.iUserId.ToString().Trim())
        TDEPTable.PutDateTime("ChgDate", Now())
        TDEPTable.Post()
        ' Releases the row lock after Post, for both inserts and updates.
        TDEPTable.Unlock(TDEPTable.CurrentRow.RowId)
        BtnSet(False)
        lNewRec = False

        Dim nCode As Int64 = nTmpCode
        ' Re-query and move the grid cursor to the saved id, since the grid's rows are a copy
        ' loaded by OpenDatabases.
        OpenDatabases()
        HighlightRec(nCode)


    End Sub

    Private Sub DbGDep_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGDep.DoubleClick
        ' Closes the form with OK only when the last mouse-up was over a data row, so
        ' double-clicks on headers or scroll areas are ignored.
        If lDClick = True Then
            BtnExit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGDep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGDep.KeyDown
        ' Return in the grid acts as the Edit button, with the same balance and access checks.
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGDep_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGDep.MouseUp
        If DbGDep.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGDep_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGDep.RowColChange
        Dim nOldRow As Integer = e.LastRow
        Dim nNewRow As Integer = DbGDep.Row
        If DbGDep.Bookmark < 0 Then
            nDepId = 0
            LoadDepRec()
        ElseIf nNewRow <> nOldRow Then
            nDepId = Val(DbGDep(DbGDep.Bookmark, 6).ToString())
            LoadDepRec()
        End If
    End Sub


    ''' <summary>
    ''' Moves the grid cursor to the row whose column 6 equals nCode, scanning circularly from the
    ''' row after the current one. For example, with 5 rows and the cursor on row 3, rows 4, 0, 1
    ''' and 2 are checked. If none matches, the loop stops back at row 3 and the cursor stays there.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Int64)
        Dim nTtlRecs As Integer = DbGDep.Splits(0).Rows.Count()
        If nTtlRecs <= 0 Then Exit Sub
        Dim nStartRow As Integer = DbGDep.Row
        Dim nCntr As Integer = (nStartRow + 1) Mod nTtlRecs
        While nCntr <> nStartRow
            ' Val on the cell parses the id text as a number, and CLng converts it for the
            ' comparison with the Int64 id.
            If CLng(Val(DbGDep(nCntr, 6))) = nCode Then
                Exit While
            Else
                nCntr = (nCntr + 1) Mod nTtlRecs
            End If
        End While
        DbGDep.Row = nCntr
    End Sub

    Private Sub C1NAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NAmount.Validating
        Dim nAmount As Double = C1NAmount.Value
        ' The amount may not fall below what has already been applied. For example, amount 100
        ' with 150 applied reverts to the loaded amount.
        If nAmount > 0 Then
            If nAmount < C1NApplied.Value Then
                MsgBox("Amount Entered less then Amount already applied to outstanding Invoices.", MsgBoxStyle.Critical, "Deposit Pre-Payment Amount Validation")
                C1NAmount.Value = nCheqAmt
            End If
        End If
        ' The balance is recomputed on every validation, even after a revert, so it always shows
        ' amount minus applied.
        C1NBalance.Value = C1NAmount.Value - C1NApplied.Value
    End Sub

    Private Sub C1NApplied_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NApplied.Validating
        Dim nApplyAmt As Double = C1NApplied.Value
        If nApplyAmt > 0 Then
            ' Applied may not exceed the amount; an excess reverts to the applied value last
            ' loaded.
            If nApplyAmt > C1NAmount.Value Then
                MsgBox("Amount Applied > Deposit Pre-Payment amount entered.", MsgBoxStyle.Critical, "Deposit Pre-Payment Amount Applied Validation")
                C1NApplied.Value = nApplied
            End If
        End If
        ' Rounded to 2 places: amount 500 with 120.456 applied gives 379.54.
        C1NBalance.Value = Math.Round(C1NAmount.Value - C1NApplied.Value, 2)
    End Sub

    ''' <summary>
    ''' After a sort the cursor may rest on a different record, so the panel is reloaded from the
    ''' current row.
    ''' </summary>
    Private Sub DbGDep_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGDep.AfterSort
        If DbGDep.Bookmark < 0 Then
            nDepId = 0
            LoadDepRec()
        Else
            nDepId = Val(DbGDep(DbGDep.Bookmark, 6).ToString())
            LoadDepRec()
        End If
    End Sub


    Private Sub DbGDep_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGDep.FormatText
        ' Column 7 shows a 1-based row number rather than stored data.
        If e.ColIndex = 7 Then
            e.Value = e.Row + 1
        End If
    End Sub

    ''' <summary>
    ''' After a filter the cursor may rest on a different record or on no row, so the panel is
    ''' reloaded or cleared.
    ''' </summary>
    Private Sub DbGDep_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGDep.AfterFilter
        If DbGDep.Bookmark < 0 Then
            nDepId = 0
            LoadDepRec()
        Else
            nDepId = Val(DbGDep(DbGDep.Bookmark, 6).ToString())
            LoadDepRec()
        End If

    End Sub
End Class
