' Lists, adds, edits and deletes the overdue interest charges of one invoice, and rebuilds that
' invoice's totals after each change. The constructor sets the invoice and mode, and Load opens
' the INTEREST and TRANS tables. OpenDatabases then fills the grid through a SQL query and loads
' the selected row into the edit controls. Grid events keep nIntId in step with the selected row,
' and lNewRec must be set before LoadInvIntRec because it picks between defaults and stored
' values. Save and delete write through TINTTable, then PostTots recomputes the invoice header and
' its A/R transaction line, and the grid is reloaded.
Option Compare Text

Imports VistaDB.DDA
Imports VistaDB

Public Class FrmInt

    Private nInvoice As Int64
    ''' <summary>
    ''' Id of the interest record shown in the edit controls; 0 when the grid has no selected row.
    ''' </summary>
    Private nIntId As Int64
    ''' <summary>
    ''' True while a new record is being entered, so LoadInvIntRec shows defaults and GetLastIntDate
    ''' counts every dated row.
    ''' </summary>
    Private lNewRec As Boolean
    Private dsInvInt As DataSet
    ''' <summary>
    ''' Set by MouseUp only when the click lands on the grid's data area; DoubleClick reads it and
    ''' clears it.
    ''' </summary>
    Private lDClick As Boolean
    Private lInvPst As Boolean
    ''' <summary>
    ''' "VIEW" hides the add, edit and delete buttons and disables input; Option Compare Text makes
    ''' the comparisons case-insensitive.
    ''' </summary>
    Private cMode As String

    ''' <summary>
    ''' Opened in Load and closed in FormClosing; used for finding, locking and writing single
    ''' records, while the grid shows a separate DataSet copy.
    ''' </summary>
    Private TINTTable As IVistaDBTable
    Private TARTRANSTable As IVistaDBTable

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' cM must not be Nothing, because ToString is called on it.
    ''' </summary>
    Friend Sub New(ByVal nInv As Int64, ByVal cM As String)
        Me.New()
        nInvoice = nInv
        cMode = cM.ToString
    End Sub

    ''' <summary>
    ''' Returns the start date for counting overdue months. This is the latest IntDate among the
    ''' invoice's interest rows, skipping the row being edited. If no dated row counts, it is
    ''' DueDate plus one day, or InvDate plus 30 days when DueDate is null. If neither applies, it
    ''' stays the default Date.MinValue.
    ''' </summary>
    Private Function GetLastIntDate() As Date

        Dim nDate As Date
        Dim LDateBool As Boolean = False

        TINTTable.ActiveIndex = "INTEREST_INVOICE"
        ' Find positions on the first row for this invoice in the index, and the loop walks
        ' forward while Invoice still matches.
        If TINTTable.Find("INVOICE:" & nInvoice, "INTEREST_INVOICE", False, False) Then
            nDate = Date.MinValue
            Do While nInvoice = TINTTable.Get("Invoice").Value And Not TINTTable.EndOfTable
                If Not TINTTable.Get("IntDate").IsNull Then
                    If nDate.Date <= TINTTable.Get("IntDate").Value Then
                        ' When editing, the record's own date is excluded. Editing record 5 dated
                        ' 1 March while record 4 is dated 1 February yields 1 February.
                        If Not lNewRec And nIntId <> DBFOpen.GetInt64Data(TINTTable, "IntId") Then
                            nDate = TINTTable.Get("IntDate").Value
                            LDateBool = True
                        End If
                        If lNewRec Then
                            nDate = TINTTable.Get("IntDate").Value
                            LDateBool = True
                        End If
                    End If
                End If
                TINTTable.Next()
            Loop
        End If

        ' Example: a DueDate of 15 January gives 16 January; no DueDate and an InvDate of 1
        ' January gives 31 January.
        If Not LDateBool Then
            If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) Then
                If SysVar.TInvoiceTable.Get("DueDate").IsNull Then
                    If Not SysVar.TInvoiceTable.Get("InvDate").IsNull Then
                        nDate = SysVar.TInvoiceTable.Get("InvDate").Value.AddDays(30)
                    End If
                Else
                    nDate = SysVar.TInvoiceTable.Get("DueDate").Value.AddDays(1)
                End If
            End If
        End If

        Return nDate.Date
    End Function

    ''' <summary>
    ''' Recomputes the invoice header. Total is SubTot, Gst, Pst and the four OtherTax fields, plus
    ''' the sum of all interest Amounts for the invoice. OutStand is Total plus Amt_Paid, so Total
    ''' 110 with Amt_Paid -50 gives 60. Rounding to two places follows each sum.
    ''' </summary>
    Private Sub PostTots()
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) Then
            Dim nTot As Double = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "SubTot") + DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Gst")
            nTot += DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Pst")
            nTot += DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax1")
            nTot += DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax2")
            nTot += DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax3")
            nTot += DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax4")
            nTot = Math.Round(nTot, 2)
            Dim nIntTot As Double = 0
            Dim nReceipts As Double
            TINTTable.ActiveIndex = "INTEREST_INVOICE"
            If TINTTable.Find("INVOICE:" & nInvoice, "INTEREST_INVOICE", False, False) Then
                Do While nInvoice = DBFOpen.GetInt64Data(TINTTable, "Invoice") And Not TINTTable.EndOfTable
                    nIntTot += DBFOpen.GetDoubleData(TINTTable, "Amount")
                    nIntTot = Math.Round(nIntTot, 2)
                    TINTTable.Next()
                Loop
            End If
            nTot = Math.Round(nTot, 2)
            nIntTot = Math.Round(nIntTot, 2)
            nTot = nTot + nIntTot
            nTot = Math.Round(nTot, 2)
            ' If the lock fails the header keeps its old values, and the transaction line below is
            ' copied from those.
            If DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") Then
                SysVar.TInvoiceTable.PutDouble("Interest", nIntTot)
                SysVar.TInvoiceTable.PutDouble("Total", nTot)
                nReceipts = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Amt_Paid") * -1
                nTot -= nReceipts
                nTot = Math.Round(nTot, 2)
                SysVar.TInvoiceTable.PutDouble("OutSTand", nTot)
                ' Status becomes DUE when a balance remains; it is not changed when OutStand is
                ' zero or negative.
                If nTot > 0 Then
                    SysVar.TInvoiceTable.PutString("Status", "DUE")
                End If
                SysVar.TInvoiceTable.Post()
                SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
            End If

            'Transaction Line
            If TARTRANSTable.Find("CUST_ID:" & SysFunc.PrepareStr(DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString) & ";INVOICE:" & nInvoice & ";TRANSTYPE:'I'", "TRANS_CUSTID", False, False) Then
                ' Copies the tax fields and the Total just posted onto the invoice's 'I'
                ' transaction line for the same customer.
                If DBFOpen.LockRecord(TARTRANSTable, "A/R Transactions File") Then
                    TARTRANSTable.PutDouble("Pst", DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Pst"))
                    TARTRANSTable.PutDouble("Gst", DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Gst"))
                    TARTRANSTable.PutDouble("Total", DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total"))
                    TARTRANSTable.PutDouble("OtherTax1", DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax1"))
                    TARTRANSTable.PutDouble("OtherTax2", DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax2"))
                    TARTRANSTable.PutDouble("OtherTax3", DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax3"))
                    TARTRANSTable.PutDouble("OtherTax4", DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OtherTax4"))
                    TARTRANSTable.Post()
                    TARTRANSTable.Unlock(TARTRANSTable.CurrentRow.RowId)
                End If
            End If

            SysFunc.UpdateCreditLimit(DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString)

            ' Leaves the shared invoice table positioned on this invoice again.
            SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False)
        End If
    End Sub

    ''' <summary>
    ''' Proposes the charge Amount. A rate of 1 or more is read as a percent (2 becomes 0.02), while
    ''' a smaller rate is used as a fraction. The monthly charge is C1NSubTot times the rate,
    ''' multiplied by the month boundaries crossed between GetLastIntDate and the charge date.
    ''' Example: 1000 at 2 from 16 January to 20 April crosses 3 boundaries, giving 60. When there
    ''' are zero or fewer months, one month's charge is used and Notes is left alone.
    ''' </summary>
    Private Sub CalcInt()
        Dim nAmount As Double
        Dim nIntPre As Double
        Dim nPDate As Date = GetLastIntDate()
        nIntPre = C1NIntPercent.Value
        If nIntPre >= 1 Then nIntPre = nIntPre / 100

        nAmount = C1NSubTot.Value * nIntPre
        Dim nDate As Date
        Dim nMonth As Int64
        If Not C1DIntDate.ValueIsDbNull Then
            nDate = C1DIntDate.Value
        Else
            nDate = Now.Date
        End If
        ' DateDiff counts calendar month changes, not elapsed days, so 31 January to 1 February
        ' already counts as 1.
        nMonth = DateDiff(DateInterval.Month, nPDate.Date, nDate.Date)
        If nMonth > 0 Then
            C1NAmount.Value = nAmount * nMonth
            ' Overwrites any notes already typed.
            Dim [cStr] As String = Str(nMonth).ToString.Trim + " Month(s) of Overdue Interest Charges Added"
            TxtNotes.Text = [cStr].ToString.Trim
        Else
            C1NAmount.Value = nAmount
        End If

    End Sub

    Private Sub OpenDatabases()
        Dim FoundIt As Boolean = True
        ' Repeats the query after each error message while Retry is chosen; Cancel stops trying.
        While FoundIt
            Try
                Dim TINTAdapter As New VistaDB.Provider.VistaDBDataAdapter
                ' Parameterized on the invoice and sorted by INTID, so after a reload the first
                ' row holds the lowest id.
                TINTAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT * FROM INTEREST WHERE INVOICE = @INVOICE ORDER BY INTID", SysVar.TConn)
                TINTAdapter.SelectCommand.Parameters.AddWithValue("@INVOICE", nInvoice)
                dsInvInt = New DataSet()
                TINTAdapter.Fill(dsInvInt, "INTEREST")
                DbGInvInt.SetDataBinding(dsInvInt, "INTEREST", True)
                FoundIt = False
                TINTAdapter.Dispose()

                ' A negative Bookmark means the grid has no rows.
                If DbGInvInt.Bookmark < 0 Then
                    nIntId = 0
                    LoadInvIntRec()
                Else
                    ' Grid column 0 (INTID) is read as IntId throughout this form; moving that
                    ' column breaks selection, edit, delete and highlight.
                    nIntId = Val(DbGInvInt.Item(DbGInvInt.Bookmark, 0))
                    LoadInvIntRec()
                End If
            Catch ex As Exception
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Surcharge Database Connection - SQL Error") <> MsgBoxResult.Retry Then
                    FoundIt = False
                End If
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Fills the edit controls in one of three ways: defaults for a new record, stored values when
    ''' nIntId is found, otherwise zeros and today's date. VIEW mode then disables the inputs again.
    ''' </summary>
    Private Sub LoadInvIntRec()
        If lNewRec Then
            C1NAmount.Value = 0
            C1NIntPercent.Value = SysFunc.ReturnDefIntRate()
            TxtNotes.Clear()
            C1DIntDate.Value = Now.Date

        ElseIf TINTTable.Find("INTID:" & nIntId, "INTEREST_INTID", False, False) Then
            TxtNotes.Text = DBFOpen.GetStrData(TINTTable, "Notes").ToString.Trim
            C1NIntPercent.Value = DBFOpen.GetDoubleData(TINTTable, "IntPercent")
            C1NAmount.Value = DBFOpen.GetDoubleData(TINTTable, "Amount")
            ' A null stored date is shown as an empty date control rather than a default date.
            If TINTTable.Get("IntDate").IsNull Then
                C1DIntDate.ValueIsDbNull = True
            Else
                C1DIntDate.Value = TINTTable.Get("IntDate").Value
            End If

        Else
            C1NIntPercent.Value = 0
            C1NAmount.Value = 0
            TxtNotes.Clear()
            C1DIntDate.Value = Now.Date
        End If

        If cMode.ToString.Trim = "VIEW" Then
            TxtNotes.Enabled = False
            C1NIntPercent.Enabled = False
            C1NAmount.Enabled = False
            C1DIntDate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' True enters edit state, showing Save and Cancel and enabling inputs. The grid is disabled,
    ''' so RowColChange cannot change nIntId or reload the controls mid-edit.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        DbGInvInt.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtNotes.Enabled = lSet
        C1NIntPercent.Enabled = lSet
        C1NAmount.Enabled = lSet
        C1DIntDate.Enabled = lSet
    End Sub

    Private Sub FrmInt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If dsInvInt IsNot Nothing Then
            dsInvInt.Dispose()
        End If
        cMode = Nothing
        nInvoice = Nothing
        nIntId = Nothing
        lNewRec = Nothing
        lDClick = Nothing
        lInvPst = Nothing

        ' Assumes Load has opened both tables.
        TINTTable.Close()
        TINTTable.Dispose()
        TARTRANSTable.Close()
        TARTRANSTable.Dispose()
        GC.Collect()

    End Sub

    Private Sub FrmInt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts as Tab on the form's controls, but inside the grid it is left to the grid's
        ' own handler, which starts an edit.
        If e.KeyCode = Keys.Enter AndAlso Not DbGInvInt.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmInt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The tables must be open before OpenDatabases, because LoadInvIntRec uses TINTTable.
        TINTTable = DBFOpen.OpenOneFile("INTEREST")
        TARTRANSTable = DBFOpen.OpenOneFile("TRANS")

        ToolTip.SetToolTip(C1NIntPercent, "Enter Interest Rate to Charge on Invoice Sub-total amount.")
        ToolTip.SetToolTip(BtnAdd, "Add New Overdue Charges Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Overdue Charges Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Overdue Charges Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Overdue Charges Screen")
        ToolTip.SetToolTip(TxtNotes, "Enter Overdue Charges Notes")
        ToolTip.SetToolTip(C1NAmount, "Amount based on Interest Rate")
        ToolTip.SetToolTip(C1DIntDate, "Date of Overdue Interest Charge.")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Overdue Charges Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        nIntId = 0
        lDClick = False
        lNewRec = False

        LblInvoice.Text = Str(nInvoice)

        If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) Then
            ' The invoice's outstanding balance, read once here, is the base that CalcInt charges
            ' interest on.
            C1NSubTot.Value = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OutStand")
        End If
        BtnSet(False)

        If cMode.ToString = "VIEW" Then
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False
            BtnExit.Text = "E&xit"
            ' Positions the exit button relative to the form's horizontal midpoint once the other
            ' buttons are hidden.
            Dim nPos As Int32 = Me.Size.Width / 2
            BtnExit.Left = nPos - 47
        End If

        OpenDatabases()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") = True Then
            BtnSet(True)
            ' Set before LoadInvIntRec so the controls get defaults rather than the selected
            ' record.
            lNewRec = True
            LoadInvIntRec()
            C1DIntDate.Focus()
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Reloads the stored values for nIntId, discarding edits. After a cancelled add, the
        ' previously selected record reappears.
        lNewRec = False
        LoadInvIntRec()
        BtnSet(False)
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim nIntDelId As Int64
        lNewRec = False
        If DbGInvInt.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") = True Then
                If MsgBox("Delete Overdue Charges Record Selected?", MsgBoxStyle.YesNo, "Delete Overdue Charges Record") = MsgBoxResult.Yes Then
                    ' The id comes from the grid's current row, not from nIntId.
                    nIntDelId = Val(DbGInvInt.Item(DbGInvInt.Bookmark, 0))
                    DBFOpen.DeleteInt64RecordFromTable("INTEREST", "INTID", nIntDelId)
                    ' Totals are rebuilt without the deleted charge before the grid is reloaded
                    ' and the controls are refilled from the new selection.
                    PostTots()
                    OpenDatabases()
                    If DbGInvInt.Bookmark < 0 Then
                        nIntId = 0
                        LoadInvIntRec()
                    Else
                        nIntId = Val(DbGInvInt.Item(DbGInvInt.Bookmark, 0))
                        LoadInvIntRec()
                    End If
                    MsgBox("Overdue Charges Record Deleted!", MsgBoxStyle.Critical, "Delete Overdue Charges Record")
                End If
                BtnSet(False)
            End If
        End If
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If DbGInvInt.Bookmark >= 0 Then
            ' Reads the id before the access check, so nIntId changes even when access is refused.
            nIntId = Val(DbGInvInt.Item(DbGInvInt.Bookmark, 0))
            If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") = True Then
                lNewRec = False
                LoadInvIntRec()
                BtnSet(True)
                C1DIntDate.Focus()
            End If
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' A new record gets the next INTID and is inserted. An existing one must be found and
        ' locked, and if either step fails the save stops with a message.
        Dim nIntSaveId As Int64 = nIntId
        If lNewRec Then
            nIntSaveId = SysFunc.ReturnNextInt64Id("INTEREST", "INTID")
            TINTTable.Insert()
            TINTTable.PutInt64("IntId", nIntSaveId)
            nIntId = nIntSaveId
        Else
            If Not TINTTable.Find("INTID:" & nIntId, "INTEREST_INTID", False, False) Then
                MsgBox("Overdue Charges Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Overdue Charges Record")
                Exit Sub
            Else
                If Not DBFOpen.LockRecord(TINTTable, "Overdue Charges record") Then
                    MsgBox("Overdue Charges record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Overdue Charges Record")
                    Exit Sub
                End If
            End If
        End If
        TINTTable.PutInt64("Invoice", nInvoice)
        TINTTable.PutString("Notes", TxtNotes.Text.ToString.Trim)
        TINTTable.PutDouble("Amount", C1NAmount.Value)
        TINTTable.PutDouble("IntPercent", C1NIntPercent.Value)
        ' A blank charge date is stored as today.
        If Not C1DIntDate.ValueIsDbNull Then
            TINTTable.PutDateTime("IntDate", C1DIntDate.Value)
        Else
            TINTTable.PutDateTime("IntDate", Now.Date)
        End If
        TINTTable.Post()
        TINTTable.Unlock(TINTTable.CurrentRow.RowId)

        PostTots()
        BtnSet(False)
        lNewRec = False
        ' The reload resets the grid selection, so HighlightRec moves it back to the saved record.
        OpenDatabases()
        HighlightRec(nIntSaveId)
    End Sub

    Private Sub DbGInvInt_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGInvInt.DoubleClick
        ' Closes only when the preceding MouseUp was on a data row, so double-clicking headers or
        ' scroll bars does nothing. The flag is cleared either way.
        If lDClick Then
            BtnExit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGInvInt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGInvInt.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInvInt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGInvInt.MouseUp
        Dim nPos As C1.Win.C1TrueDBGrid.PointAtEnum
        nPos = DbGInvInt.PointAt(e.X, e.Y)
        If nPos = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGInvInt_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGInvInt.RowColChange
        Dim nLastRow As Integer
        Dim nSelectRow As Integer
        nLastRow = e.LastRow
        nSelectRow = DbGInvInt.Row
        If DbGInvInt.Bookmark < 0 Then
            nIntId = 0
            LoadInvIntRec()
            Exit Sub
        End If
        ' Reloads only on a row change, so moving between columns of the same row keeps the values
        ' being viewed.
        If nSelectRow <> nLastRow Then
            nIntId = Val(DbGInvInt.Item(DbGInvInt.Bookmark, 0))
            LoadInvIntRec()
        End If
    End Sub

    ''' <summary>
    ''' Searches the grid circularly from the row after the current one, and if the id is not found
    ''' the current row stays selected. For example, with 5 rows and current row 3 it checks 4, 0,
    ''' 1, 2.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Int64)
        Dim nCount As Integer = DbGInvInt.Splits(0).Rows.Count
        If nCount <= 0 Then Exit Sub
        Dim nRow As Integer = DbGInvInt.Row
        Dim nCurRow As Integer = (nRow + 1) Mod nCount
        ' When the id sits on the current row, no other row matches and the loop ends back on the
        ' current row, which keeps it selected.
        While nCurRow <> nRow
            If CLng(Val(DbGInvInt.Item(nCurRow, 0))) = nCode Then
                Exit While
            End If
            nCurRow = (nCurRow + 1) Mod nCount
        End While
        DbGInvInt.Row = nCurRow
    End Sub

    Private Sub C1NIntPercent_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NIntPercent.Validating
        ' Recomputes the Amount whenever the rate field is validated, replacing any amount typed
        ' earlier.
        CalcInt()
    End Sub

    Private Sub DbGInvInt_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGInvInt.AfterFilter
        ' A filter can change or empty the current row, so the controls are refilled from whatever
        ' row is now selected.
        If DbGInvInt.Bookmark < 0 Then
            nIntId = 0
            LoadInvIntRec()
            Exit Sub
        End If
        nIntId = Val(DbGInvInt.Item(DbGInvInt.Bookmark, 0))
        LoadInvIntRec()
    End Sub

    Private Sub DbGInvInt_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGInvInt.AfterSort
        ' Sorting can put a different record under the bookmark, so the controls are refilled from
        ' it.
        If DbGInvInt.Bookmark < 0 Then
            nIntId = 0
            LoadInvIntRec()
            Exit Sub
        End If
        nIntId = Val(DbGInvInt.Item(DbGInvInt.Bookmark, 0))
        LoadInvIntRec()
    End Sub

    Private Sub DbGInvInt_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInvInt.FormatText
        ' Column 6 shows a 1-based row number in place of its data, so row 0 displays as 1.
        If e.ColIndex = 6 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
