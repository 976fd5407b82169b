' Invoice search dialog that fills a grid from the INVOICE table by customer code, company name,
' phone prefix or an invoice-number window, then returns the chosen invoice number and the key
' name of the last search through SysVar. Each search field runs its query from its Validating
' handler and clears the other fields, so a later Tab through them finds them empty and does not
' search again. OpenDatabases builds every query and rebinds the grid. HighlightRec places the
' cursor on the starting invoice. The grid's mouse and key handlers feed into BtnSelect_Click.
Option Compare Text
Public Class SchInv
    ''' <summary>
    ''' Starting invoice number, used to centre the first load and as the fallback result when no
    ''' grid row is bookmarked.
    ''' </summary>
    Dim nInvNum As Long
    ''' <summary>
    ''' Key name of the current result set. The constructor seeds it, each OpenDatabases call
    ''' overwrites it, and BtnSelect_Click returns it.
    ''' </summary>
    Dim cInd As String
    ''' <summary>
    ''' Set only by a mouse-up inside the grid's data area, so a double-click on headers or the
    ''' filter bar selects nothing.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set when a column is moved or resized, and checked on close to offer saving the layout.
    ''' </summary>
    Dim lColChg As Boolean
    Friend Sub New(ByVal nNum As Long, ByVal cSort As String)
        InitializeComponent()
        nInvNum = nNum
        cInd = cSort.ToString
    End Sub

    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim AdoCmd As String
        Dim cSel As String
        Dim cTmp As String = ""
        Dim cParam As String = Nothing
        Dim iCode As Long
        Dim iInv As Long
        Dim tempTable As New DataSet
        Dim tCmd As VistaDB.Provider.VistaDBDataAdapter
        Cursor.Current = Cursors.WaitCursor
        cSel = "CUST_ID, INVOICE, COMPANY, INVDATE, TOTAL, INVSTAT, OUTSTAND, STATUS, PHONE, UNITNO, PLATENO, REGNO, SIXID, ORDERNUM, VEH_ID, MAKE, MODEL, INSPECTION_DATE"
        AdoCmd = cSearch.ToString.Trim.ToUpper
        Try
            If AdoCmd.ToString.Trim.Length > 0 Then
                If cWhich = "CODE" Then
                    AdoCmd = AdoCmd.ToString.Trim & "%"
                    cParam = AdoCmd.ToString()
                    cTmp = "SELECT " & cSel.ToString & " FROM INVOICE WHERE (CUST_ID LIKE @cSearch) " & "ORDER BY CUST_ID"
                    cInd = "INVOICE_CUSTINV"
                End If
                If cWhich = "INVOICE" Then
                    ' Window runs from the typed number up to 200 above it, so 500 loads invoices
                    ' 500 through 700.
                    iCode = CLng(C1NSchInv.Value)
                    iInv = 200
                    iInv = iCode + iInv
                    cTmp = "SELECT " & cSel.ToString & " FROM INVOICE WHERE (INVOICE.INVOICE >= " & iCode & " AND INVOICE.INVOICE <= " & iInv & ") " & "ORDER BY INVOICE.INVOICE"
                    cInd = "INVOICE_INVOICE"
                End If
                If cWhich = "NAME" Then
                    AdoCmd = AdoCmd.ToString.Trim & "%"
                    cParam = AdoCmd.ToString()
                    cTmp = "SELECT " & cSel.ToString & " FROM INVOICE WHERE (COMPANY Like @cSearch) " & "ORDER BY COMPANY"
                    cInd = "INVOICE_COMPANY"
                End If
                If cWhich = "PHONE" Then
                    AdoCmd = AdoCmd.ToString.Trim & "%"
                    cParam = AdoCmd.ToString()
                    cTmp = "SELECT " & cSel.ToString & " FROM INVOICE WHERE (PHONE Like @cSearch) " & "ORDER BY PHONE"
                    cInd = "INVOICE_PHONE"
                End If
            Else
                If cWhich = "INVOICE" Then
                    ' With no search text, the window spans 300 below to 200 above the starting
                    ' invoice, so 1000 loads 700 through 1200. This gives HighlightRec rows on
                    ' both sides to land on.
                    iCode = nInvNum - 300
                    iInv = nInvNum + 200
                    cTmp = "SELECT " & cSel.ToString & " FROM INVOICE WHERE (INVOICE.INVOICE >= " & iCode & " AND INVOICE.INVOICE <= " & iInv & ") " & "ORDER BY INVOICE.INVOICE"
                    cInd = "INVOICE_INVOICE"
                Else
                    cTmp = "SELECT " & cSel.ToString & " FROM INVOICE ORDER BY CUST_ID"
                    cInd = "INVOICE_CUSTINV"
                End If
            End If
            tCmd = New VistaDB.Provider.VistaDBDataAdapter(cTmp.ToString, SysVar.TConn)
            ' Only the LIKE queries set cParam. The invoice-range queries carry their bounds
            ' inline and take no parameter.
            If cParam IsNot Nothing Then
                tCmd.SelectCommand.Parameters.AddWithValue("@cSearch", cParam)
            End If
            tCmd.Fill(tempTable, "INVOICE")
            ' The grid is rebound to a new DataSet on every call, so it shows only the latest
            ' search.
            DbGInv.SetDataBinding(tempTable, "INVOICE", True)
            tCmd.Dispose()
        Catch ex As Exception
            ' Any query or connection error is shown to the user and the grid keeps its previous
            ' binding. The cursor is still reset below.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invoice Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SchInv_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' Layout is written both to a file in the user data folder and through
                ' SaveGridLayOut, and Load reads the same file back.
                DbGInv.SaveLayout((ReturnUserDataPath.ToString & "SCHINV.TXT"))
                SaveGridLayOut("SCHINV")
            End If
        End If
        nInvNum = 0
        cInd = Nothing
        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Enter anywhere but the grid moves focus like Tab. That fires the Validating
    ''' handlers, which run the searches.
    ''' </summary>
    Private Sub SchInv_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then
            SendKeys.Send("{Tab}")
            ' SuppressKeyPress stops the Enter keystroke from also reaching the focused control.
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub SchInv_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(C1NSchInv, "Enter Invoice Number you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(BtnSelect, "Select Highlighted Invoice and Exit search Screen")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Invoice Search Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Invoice records")
        lDClick = False
        ' Because SaveLiterals is off, Value holds the typed digits without the mask's brackets,
        ' space and dash. The phone length checks below count those digits.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = RetClientDefault("PHONE")
        TxtSchId.Clear()
        TxtSchName.Clear()
        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper
        C1NSchInv.Value = 0
        If ExistGridLayout("SCHINV") = True Then
            DbGInv.LoadLayout(ReturnUserDataPath.ToString & "SCHINV.txt")
        End If
        ' Blank text with "INVOICE" loads the window around nInvNum before the grid's filter bar
        ' is switched on.
        OpenDatabases(" ", "INVOICE")
        DbGInv.FilterBar = True
        SetFilterEscapeChar(DbGInv)
        DbGInv.DoubleBuffer = False
        If nInvNum > 0 Then
            HighlightRec(nInvNum)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnBrowse_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        ' Blank text with "CODE" falls to the unfiltered query of every invoice, ordered by
        ' customer.
        OpenDatabases(" ", "CODE")
    End Sub

    Private Sub BtnExit_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Closing with No tells the caller nothing was chosen. SysVar is left untouched.
        DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSelect_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        Dim iCode As Long
        ' Reads grid column 1 of the bookmarked row. Val turns text that is not numeric into 0
        ' rather than raising an error.
        If DbGInv.Bookmark >= 0 Then
            iCode = CLng(Val(DbGInv(DbGInv.Bookmark, 1).ToString()))
        Else
            iCode = nInvNum
        End If
        SysVar.iInvoiceNum = iCode
        ' Passes back which search produced the list, so the caller knows the ordering the user
        ' picked from.
        SysVar.iRetData = cInd.ToString
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TxtSchId_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating
        Dim AdoCmd As String
        AdoCmd = TxtSchId.Text().ToString.Trim
        If AdoCmd.ToString.Length > 0 Then
            ' Resetting the other criteria keeps only one search active, and their own Validating
            ' handlers then see empty input and skip.
            C1NSchInv.Value = 0
            TxtSchName.Clear()
            TdbPhone.Clear()
            OpenDatabases(AdoCmd.ToString, "CODE")
        End If
    End Sub

    Private Sub C1NSchInv_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NSchInv.Validating
        ' Zero or less means no invoice search. The "INVOICE" text passed on only makes the search
        ' string non-blank so the ranged branch is taken.
        If CLng(C1NSchInv.Value) > 0 Then
            TxtSchId.Clear()
            TxtSchName.Clear()
            TdbPhone.Clear()
            OpenDatabases("INVOICE", "INVOICE")
        End If
    End Sub

    Private Sub DbGInv_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGInv.ColMove
        lColChg = True
    End Sub

    Private Sub DbGInv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGInv.DoubleClick
        If lDClick = True Then
            BtnSelect_Click(sender, e)
        End If
        ' Cleared after every double-click, so each selection needs a new mouse-up in the data
        ' area first.
        lDClick = False
    End Sub

    Private Sub DbGInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGInv.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter inside the grid selects the current row. The form-level KeyDown skips the
            ' grid, so this is the only Enter handling it gets.
            BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInv_FetchCellStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs) Handles DbGInv.FetchCellStyle
        If e.Col = 1 Then
            ' Only the invoice-number cell is recoloured, from the trimmed column 7 text. Option
            ' Compare Text makes the "PAID" test case-insensitive.
            If DbGInv.Columns(7).CellValue(e.Row).ToString.ToString.Trim.ToUpper = "PAID" Then
                e.CellStyle.BackColor = Color.DeepSkyBlue
                e.CellStyle.ForeColor = Color.Red
            End If
        End If
    End Sub

    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.GotFocus
        ' When the field holds just three characters, the caret is placed after them so typing
        ' continues from there.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then
            TdbPhone.SelectionStart = (TdbPhone.Value.ToString.Trim.Length + 1)
        End If
    End Sub

    Private Sub TdbPhone_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim AdoCmd As String
        AdoCmd = TdbPhone.Value.ToString.Trim
        ' More than three characters are needed, so a field holding only three does not start a
        ' search on its own.
        If AdoCmd.ToString.Length > 3 Then
            C1NSchInv.Value = 0
            TxtSchId.Clear()
            TxtSchName.Clear()
            OpenDatabases(AdoCmd.ToString, "PHONE")
        End If
    End Sub

    Private Sub TxtSchName_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim AdoCmd As String
        AdoCmd = TxtSchName.Text().ToString.Trim
        If AdoCmd.ToString.Length > 0 Then
            C1NSchInv.Value = 0
            TxtSchId.Clear()
            TdbPhone.Clear()
            OpenDatabases(AdoCmd.ToString, "NAME")
        End If
    End Sub

    Private Sub DbGInv_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGInv.MouseUp
        If DbGInv.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Circular search starting one row past the current row. With 5 rows and the current row at 2,
    ''' it tests rows 3, 4, 0 and 1, then stops back at 2. If no match is found, the cursor ends
    ''' where it began.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim i As Integer
        Dim LastRow As Integer
        Dim TempRow As Integer
        LastRow = DbGInv.Splits(0).Rows.Count
        If LastRow = 0 Then
            Exit Sub
        End If
        TempRow = DbGInv.Row
        i = (TempRow + 1) Mod LastRow
        Do While i <> TempRow
            ' Val of grid column 1 is compared as a whole number, so text that is not numeric
            ' counts as 0 and never matches a positive code.
            If CLng(Val(DbGInv(i, 1))) = nCode Then
                Exit Do
            End If
            i = (i + 1) Mod LastRow
        Loop
        DbGInv.Row = i
    End Sub

    Private Sub DbGInv_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGInv.ColResize
        lColChg = True
    End Sub
    Private Sub DbGInv_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInv.FormatText
        ' Only the current row's customer is shown, not the last row painted.
        If e.ColIndex = 0 AndAlso e.Row = DbGInv.Row Then
            LblCell.ResetText()
            Dim cWork As String
            cWork = e.Value
            If cWork.ToString.Trim.Length > 0 Then
                cWork = cWork.ToString.Trim
                ' Customer codes are padded to 20 characters before the lookup against the
                ' CUSTOMER_CUSTID key. A trimmed grid value would not match a padded stored key.
                cWork = FillInSpace(cWork.ToString, 20)
                If TCustomerTable.Find("CUST_ID:" & PrepareStr(cWork.ToString), "CUSTOMER_CUSTID", False, False) = True Then
                    LblCell.Text = "CUSTOMER - TELEPHONE: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Phone").ToString) & "   FAX: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Fax").ToString) & "   Cell: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "CellNo").ToString)
                End If
            Else
                ' A blank customer code leaves only the caption, without phone, fax or cell.
                LblCell.Text = "CUSTOMER - TELEPHONE: "
            End If
        End If
        ' Column 15 shows the 1-based grid row number in place of its bound value. It is
        ' display-only formatting and does not change the data.
        If e.ColIndex = 15 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
