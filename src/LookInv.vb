' Shows a searchable grid of invoice records and hands the chosen invoice number back to the form
' that opened it. OpenDatabases builds and runs every query and rebinds the grid, and each search
' box's Validating handler clears the other search boxes before calling it, so only one filter is
' active at a time. Selection is made with the Select button, Enter in the grid, or a double-click
' that follows a mouse-up in the data area, and the number is returned through iStrData. Column
' moves and resizes mark the layout as changed so that FormClosing can offer to save it.
Option Compare Text
Imports VistaDB
Imports VistaDB.Provider
Imports System.ComponentModel

Public Class LookInv

    ''' <summary>
    ''' Invoice number passed in by the caller; when it is above zero, Load moves the grid cursor to
    ''' that row.
    ''' </summary>
    Dim nInvoice As Long
    ''' <summary>
    ''' When set, every query is limited to open invoices, and other search criteria are added with
    ''' AND.
    ''' </summary>
    Private ReadOnly lOpenInvoices As Boolean
    ''' <summary>
    ''' Set by a mouse-up inside the grid's data area and cleared after each double-click, so a
    ''' double-click only selects when it lands on a data row.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Raised by a column move or resize; read at closing to decide whether to offer a layout save.
    ''' </summary>
    Dim lColChg As Boolean

    Sub New(ByVal nInv As Long, ByVal lOpen As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Inits
        nInvoice = nInv
        lOpenInvoices = lOpen
    End Sub

    ''' <summary>
    ''' Builds the SELECT for the chosen search type, runs it and rebinds the grid. A blank cSearch
    ''' trims to empty and gives every record ordered by CUST_ID, whatever cWhich is.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        'Open MDB table
        Dim lQuery As Boolean = False
        Dim lParam As Boolean = False
        Dim ds As New DataSet()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The order of these columns sets the grid indexes used elsewhere: 1 is INVOICE and 7 is
        ' STATUS.
        Dim cColStr As String = "CUST_ID, INVOICE, COMPANY, INVDATE, TOTAL, INVSTAT, OUTSTAND, STATUS, PHONE, UNITNO, PLATENO, REGNO, SIXID, ORDERNUM, VEH_ID, " +
                                  "MAKE, MODEL, INSPECTION_DATE"

        Dim cQuery As String = ""
        Dim cKey As String

        cKey = cSearch.ToString.Trim.ToUpper
        ' lQuery records that a WHERE clause already exists, so later criteria must start with AND
        ' instead of WHERE.
        If lOpenInvoices Then
            cQuery = "SELECT " + cColStr.ToString + " FROM INVOICE WHERE INVSTAT = 'OPEN  '"
            lQuery = True
        Else
            cQuery = "SELECT " + cColStr.ToString + " FROM INVOICE"
        End If
        ' Under Option Compare Text the Select Case below ignores case.
        If cKey.ToString.Trim.Length > 0 Then

            Select Case cWhich.ToString.Trim.ToUpper
                Case "CODE"
                    ' The trailing % turns LIKE into a prefix match, so the key "SMI" matches
                    ' every code starting with SMI.
                    cKey = cKey.ToString.Trim + "%"
                    If lQuery Then
                        cQuery = cQuery + "AND (CUST_ID LIKE @KEY) ORDER BY CUST_ID"
                    Else
                        cQuery = cQuery + " WHERE (CUST_ID LIKE @KEY) ORDER BY CUST_ID"
                    End If
                    lParam = True

                ' The range comes from the invoice number box, not from cSearch. A value of 1500
                ' gives invoices 1500 through 1700 inclusive.
                Case "INVOICE"
                    Dim nStart, nEnd As Long
                    nStart = C1NSchInv.Value
                    nEnd = 200
                    nEnd = nStart + nEnd
                    If lQuery Then
                        cQuery = cQuery + "AND  (INVOICE.INVOICE >= " + CStr(nStart) + " AND INVOICE.INVOICE <= " & nEnd & ") ORDER BY INVOICE.INVOICE"
                    Else
                        cQuery = cQuery + " WHERE (INVOICE.INVOICE >= " + CStr(nStart) + " AND INVOICE.INVOICE <= " & nEnd & ") ORDER BY INVOICE.INVOICE"
                    End If

                Case "NAME"
                    cKey = cKey.ToString.Trim + "%"
                    If lQuery Then
                        cQuery = cQuery + " AND (COMPANY LIKE @KEY) ORDER BY COMPANY"
                    Else
                        cQuery = cQuery + " WHERE (COMPANY LIKE @KEY) ORDER BY COMPANY"
                    End If
                    lParam = True

                Case "PHONE"
                    cKey = cKey.ToString.Trim + "%"
                    If lQuery Then
                        cQuery = cQuery + " AND (PHONE LIKE @KEY) ORDER BY PHONE"
                    Else
                        cQuery = cQuery + " WHERE (PHONE LIKE @KEY) ORDER BY PHONE"
                    End If
                    lParam = True
            End Select
        Else
            cQuery = cQuery + " ORDER BY CUST_ID"
        End If

        ' The key only goes into the SQL through the @KEY parameter. The invoice range holds only
        ' numbers that have been converted to text.
        Try
            Dim Adapter As New VistaDBDataAdapter(cQuery.ToString, TConn)
            If lParam Then Adapter.SelectCommand.Parameters.AddWithValue("@KEY", cKey.ToString)
            Adapter.Fill(ds, "INVOICE")
            DbGInv.SetDataBinding(ds, "INVOICE", True)
            Adapter.Dispose()
        Catch ex As Exception
            ' A failed query leaves the grid showing its earlier data, and the cursor is still
            ' reset below because the error is caught here.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub LookInv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                'Save grid layout 
                DbGInv.SaveLayout(ReturnUserDataPath.ToString + "LOOKINV.TXT")
                SaveGridLayOut("LOOKINV")
            End If
        End If
        ' The form's state is reset here so that nothing left over from this session carries into
        ' the next showing.
        nInvoice = 0
        lDClick = False
        lColChg = False
        ' Force Garbage Collection
        GC.Collect()
    End Sub
    Private Sub LookInv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Enter behaves like Tab everywhere except inside the grid, where DbGInv_KeyDown turns
        ' Enter into a selection instead.
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then SendKeys.Send("{Tab}") : e.SuppressKeyPress = True : e.Handled = True
    End Sub
    Private Sub LookInv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'initialize components
        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(C1NSchInv, "Enter Invoice Number you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(BtnSelect, "Select Highlighted Invoice and Exit search Screen")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Invoice Search Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Invoice records")
        lDClick = False
        ' The mask drops its literals, so Value holds only digits. This is why the phone search
        ' tests the length of the digits alone.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = RetClientDefault("PHONE")
        TxtSchId.Clear()
        TxtSchName.Clear()
        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper
        C1NSchInv.Value = 0
        lColChg = False
        ' A saved layout is applied before the first query, so it shapes the grid as soon as the
        ' grid is bound.
        If ExistGridLayout("LOOKINV") Then
            DbGInv.LoadLayout(ReturnUserDataPath.ToString + "LOOKINV.TXT")
        End If

        'Run the SQL Query and display form
        OpenDatabases(" ", "INVOICE")
        ' The query just above ran with a blank key, so the grid starts with the full list, or
        ' with open invoices only, ordered by CUST_ID.
        DbGInv.FilterBar = True
        SetFilterEscapeChar(DbGInv)
        DbGInv.DoubleBuffer = False
        If nInvoice > 0 Then HighlightRec(nInvoice)
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBrowse.Click
        ' The blank key makes "CODE" irrelevant here. This reloads every record and drops any
        ' active filter.
        OpenDatabases(" ", "CODE")
    End Sub
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        DialogResult = DialogResult.No
    End Sub
    Private Sub BtnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelect.Click
        'Select invoice to Exit this screen and go back to the front screens
        Dim nSel As Long = 0
        ' A negative bookmark means no row is current, so 0 is returned. Str adds a leading space,
        ' so 1234 is stored as " 1234".
        If DbGInv.Bookmark >= 0 Then
            nSel = Val(DbGInv(DbGInv.Bookmark, 1).ToString)
        End If
        iStrData = Str(nSel)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtSchId.Validating
        Dim cKey As String
        cKey = TxtSchId.Text.ToString.Trim
        If cKey.ToString.Length > 0 Then
            ' The other criteria are cleared so that a later Validating event on them does not
            ' start a second, conflicting search.
            C1NSchInv.Value = 0
            TxtSchName.Clear()
            TdbPhone.Clear()
            OpenDatabases(cKey.ToString, "CODE")
        End If
    End Sub

    Private Sub C1NSchInv_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NSchInv.Validating
        If C1NSchInv.Value > 0 Then
            TxtSchId.Clear()
            TxtSchName.Clear()
            TdbPhone.Clear()
            ' Any text that is not blank works as cSearch here, because it only has to get past
            ' the empty-key check. The actual range is read from the box.
            OpenDatabases("INVOICE", "INVOICE")
        End If
    End Sub

    Private Sub DbGInv_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGInv.ColMove
        lColChg = True
    End Sub
    Private Sub DbGInv_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DbGInv.DoubleClick
        If lDClick Then BtnSelect_Click(sender, e)
        lDClick = False
    End Sub
    Private Sub DbGInv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DbGInv.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInv_FetchCellStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs) Handles DbGInv.FetchCellStyle
        If e.Col = 1 Then
            ' Invoice cells turn highlighted when column 7 reads PAID, ignoring case and padding.
            If DbGInv.Columns(7).CellValue(e.Row).ToString.ToString.Trim.ToUpper = "PAID" Then
                e.CellStyle.BackColor = Color.DeepSkyBlue
                e.CellStyle.ForeColor = Color.Red
            End If
        End If
    End Sub
    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TdbPhone.GotFocus
        ' When only three digits are present, the caret is placed one position past them, which
        ' allows for the leading bracket of the mask, so typing continues after that prefix.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then TdbPhone.SelectionStart = TdbPhone.Value.ToString.Trim.Length + 1
    End Sub
    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TdbPhone.Validating
        Dim cKey As String
        cKey = TdbPhone.Value.ToString.Trim
        ' Three digits or fewer, such as a prefix on its own, do not start a search. "4165", for
        ' example, does start one.
        If cKey.ToString.Length > 3 Then
            C1NSchInv.Value = 0
            TxtSchId.Clear()
            TxtSchName.Clear()
            OpenDatabases(cKey.ToString, "PHONE")
        End If
    End Sub
    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtSchName.Validating
        Dim cKey As String
        cKey = TxtSchName.Text.ToString.Trim
        If cKey.ToString.Length > 0 Then
            C1NSchInv.Value = 0
            TxtSchId.Clear()
            TdbPhone.Clear()
            OpenDatabases(cKey.ToString, "NAME")
        End If
    End Sub

    Private Sub DbGInv_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DbGInv.MouseUp
        If DbGInv.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    ''' <summary>
    ''' Searches in a circle, starting at the row after the current one and wrapping past the end.
    ''' With 5 rows and the cursor on row 3, it checks 4, 0, 1 and 2, then stops back at 3. If no
    ''' row matches, the cursor stays where it was.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim iTotRows, iStartRow, iRow As Integer
        iTotRows = DbGInv.Splits(0).Rows.Count
        If iTotRows = 0 Then Exit Sub
        iStartRow = DbGInv.Row
        iRow = (iStartRow + 1) Mod iTotRows
        While iRow <> iStartRow
            ' Column 1 holds INVOICE. Val and CLng allow for cell text that is not purely numeric.
            If CLng(Val(DbGInv(iRow, 1))) = nCode Then Exit While
            iRow = (iRow + 1) Mod iTotRows
        End While
        DbGInv.Row = iRow
    End Sub

    Private Sub DbGInv_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGInv.ColResize
        lColChg = True
    End Sub

    Private Sub DbGInv_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInv.FormatText
        ' Sequence number column shows the row number
        If e.ColIndex = 15 Then
            ' e.Row counts from zero, so the first row shows "1".
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
