' Lets the user find closed, non-void invoices by customer code or by invoice number and then add
' a debit or credit note to the highlighted one, or view its transactions. The two search boxes'
' Validating handlers check that the value exists, clear the other box, and call OpenDatabases,
' which builds the SELECT and binds the result to the grid. After a debit or credit dialog returns
' OK, the adjusted invoice number is put in the number box and the grid is reloaded. lDClick links
' the grid's MouseUp and DoubleClick handlers.
Option Compare Text
Imports VistaDB.Provider
Public Class DbCrInv
    ''' <summary>
    ''' Set True only by a mouse-up over the grid's data area, and read and reset by the next double
    ''' click; also reset on load and close.
    ''' </summary>
    Dim lDClick As Boolean

    ''' <summary>
    ''' Clears the shared iStrData, opens LookCust seeded with the current text, and on OK copies
    ''' iStrData back into the box. Setting the text does not reload the grid; TxtSchId_Validating
    ''' does that when focus leaves.
    ''' </summary>
    Private Sub LookCustomer()
        iStrData = " "
        Dim mSearch As New LookCust(TxtSchId.Text.ToString, "CUSTID")
        If mSearch.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtSchId.Text = iStrData.ToString
        End If
        mSearch.Dispose()

    End Sub

    ''' <summary>
    ''' cWhich "CODE" filters on CUST_ID. Any other value filters on a range taken from C1NSchInv.
    ''' In that case cSearch only has to be non-blank, which is why callers pass the literal
    ''' "INVOICE".
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim cFields As String
        Dim sSearch As String
        Dim sSql As String
        Dim nSear As Int64
        Dim nSearTo As Int64

        Dim ds As New DataSet
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        cFields = "CUST_ID, INVOICE, COMPANY, INVDATE, TOTAL, INVSTAT, OUTSTAND, STATUS, PHONE, " + _
                  "UNITNO, PLATENO, REGNO, SIXID, ORDERNUM, VEH_ID, VOID"
        sSearch = cSearch.ToString.Trim.ToUpper
        sSql = "SELECT " + cFields + " FROM INVOICE WHERE"

        Try
            If sSearch.ToString.Trim.Length > 0 Then
                If cWhich = "CODE" Then
                    ' Uses the same FillInSpace width of 20 as TxtSchId_Validating, so the query
                    ' compares the same form that passed the existence check.
                    sSearch = FillInSpace(sSearch.ToString, 20)
                    sSql = sSql.ToString & " CUST_ID = " + PrepareStr(sSearch.ToString)
                Else
                    nSear = CLng(C1NSchInv.Value)
                    nSearTo = 20
                    ' The range is 21 numbers inclusive; a box value of 1050 selects invoices 1050
                    ' to 1070.
                    nSearTo = nSearTo + nSear
                    sSql = sSql.ToString & " (INVOICE.INVOICE >= " & CStr(nSear) & " AND INVOICE.INVOICE <= " & CStr(nSearTo) & ")"
                End If
            End If

            ' Only CLOSED, non-void invoices are listed, ordered by number.
            sSql = sSql.ToString & " AND INVSTAT = 'CLOSED' AND VOID = False ORDER BY INVOICE.INVOICE"

            Dim daSal As New VistaDBDataAdapter(sSql.ToString, TConn)
            daSal.Fill(ds, "INVOICE")
            ' The adapter is disposed after Fill; the filled DataSet stays the grid's source.
            DbGInv.SetDataBinding(ds, "INVOICE", True)

            daSal.Dispose()

        Catch ex As Exception
            ' On failure the message is shown and the grid keeps its previous binding; the cursor
            ' is still restored below.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub DbCrInv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lDClick = False
        GC.Collect()
    End Sub

    Private Sub DbCrInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves to the next control like Tab everywhere except the grid, whose own KeyDown
        ' handler sends Enter to the Debit button.
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub DbCrInv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for. Press F5 to Browse Customer List")
        ToolTip.SetToolTip(C1NSchInv, "Enter Invoice Number you are looking for")
        ToolTip.SetToolTip(BtnDebit, "Add New Debit Note to Invoice Detail Record Highlighted (ADD To Invoice Total)")
        ToolTip.SetToolTip(BtnCredit, "Add New Credit note to Invoice Detail Record Highlighted (Subtract from Invoice Total)")
        ToolTip.SetToolTip(BtnView, "View All Transactions on Invoice Selected")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Debit/Credit Note Screen")

        TxtSchId.CharacterCasing = CharacterCasing.Upper
        lDClick = False

        DbGInv.FilterBar = True
        SetFilterEscapeChar(DbGInv)

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnCredit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCredit.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then
            Exit Sub
        End If

        ' A bookmark of zero or more means a grid row is current; without one the message at the
        ' end is shown.
        If DbGInv.Bookmark >= 0 Then
            ' Column 1 is INVOICE in the OpenDatabases field list. Val turns non-numeric text into
            ' 0.
            Dim nInvNb As Int64 = CLng(Val(DbGInv(DbGInv.Bookmark, 1).ToString)) ''Invoice Number Hidden Field
            Dim MsCr As New DCInvDet(nInvNb, "CREDIT")

            If MsCr.ShowDialog(Me) = DialogResult.OK Then
                ' Putting the adjusted number in the search box makes the reload list that invoice
                ' and the next 20 numbers.
                C1NSchInv.Value = nInvNb
                OpenDatabases("INVOICE", "INVOICE")
            End If
            MsCr.Dispose()
            Exit Sub
        End If
        MsgBox("You can Apply Adjustment to closed invoice only.  Invoice Still OPEN!", MsgBoxStyle.Critical, "OPEN Invoice")
    End Sub

    ''' <summary>
    ''' Same flow as BtnCredit_Click, but the dialog is opened in "DEBIT" mode.
    ''' </summary>
    Private Sub BtnDebit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDebit.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        If DbGInv.Bookmark >= 0 Then
            Dim nInvNb As Int64 = CLng(Val(DbGInv(DbGInv.Bookmark, 1).ToString)) ''Invoice Number Hidden Field
            Dim MsCr As New DCInvDet(nInvNb, "DEBIT")

            If MsCr.ShowDialog(Me) = DialogResult.OK Then
                C1NSchInv.Value = nInvNb
                OpenDatabases("INVOICE", "INVOICE")
            End If
            MsCr.Dispose()
            Exit Sub
        End If
        MsgBox("You can Apply Adjustment to closed invoice only.  Invoice Still OPEN!", MsgBoxStyle.Critical, "OPEN Invoice")
    End Sub


    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult() = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then
            Exit Sub
        End If

        ' With no current row the click does nothing and no message is shown.
        If DbGInv.Bookmark >= 0 Then
            Dim nInv As Int64 = CLng(Val(DbGInv(DbGInv.Bookmark, 1).ToString))
            Dim mSales As New ViewReceipt(nInv)
            mSales.ShowDialog(Me)
            mSales.Dispose()
        End If
    End Sub

    Private Sub TxtSchId_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchId.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtSchId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchId.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating
        Dim nVal As String = TxtSchId.Text.ToString.Trim
        If nVal.ToString.Length > 0 Then
            nVal = FillInSpace(nVal.ToString, 20)
            If CheckIfRecordExists("CUSTOMER", "CUST_ID", "", "", nVal.ToString, "", "") Then
                ' Zeroing the number box keeps only one search criterion visible; the CODE query
                ' does not read it.
                C1NSchInv.Value = 0
                OpenDatabases(nVal.ToString, "CODE")
            Else
                MsgBox("Customer Code NOT on File", MsgBoxStyle.Critical, "Customer Code Validation")
                ' The box is cleared but Cancel is not set, so focus can still leave.
                TxtSchId.Clear()
            End If
        End If
    End Sub

    Private Sub C1NSchInv_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NSchInv.Validating
        Dim nInv As Int64 = CLng(C1NSchInv.Value)
        ' Zero or negative numbers are ignored and the grid stays as it is.
        If nInv > 0 Then
            ' Clearing the customer box keeps the two search criteria exclusive.
            TxtSchId.Text = ""
            If CheckIfRecordExistsInt64("INVOICE", "INVOICE", nInv) Then
                OpenDatabases("INVOICE", "INVOICE")
            Else
                MsgBox("Invoice Number Not on File", MsgBoxStyle.Critical, "Invoice Number Validation")
                C1NSchInv.Value = 0
            End If
        End If
    End Sub

    Private Sub DbGInv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGInv.DoubleClick
        ' Only a double click that follows a mouse-up in the data area jumps to Debit, so double
        ' clicks on headers or the filter bar do nothing.
        If lDClick = True Then
            BtnDebit.Focus()
        End If
        lDClick = False
    End Sub

    Private Sub DbGInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGInv.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnDebit.Focus()
        End If
    End Sub

    Private Sub DbGInv_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGInv.MouseUp
        If DbGInv.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGInv_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInv.FormatText
        ' Column 15 shows a 1-based row number instead of its stored value; row 0 displays "1".
        If e.ColIndex = 15 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
