' Invoice lookup dialog. It is built with a customer code, a search category and a search string,
' and loads matching INVOICE rows into the grid in descending INVOICE order. Load sets the title
' and caption for the category and calls OpenDatabases, which builds its query from the fields the
' constructor set; Browse blanks two of those fields and runs it again. A choice is returned
' through SysVar.iStrData with DialogResult OK; Exit leaves a single space with DialogResult No.
' Option Compare Text makes the category string comparisons case-insensitive.
Option Compare Text

Public Class LookURSP
    ''' <summary>
    ''' cWSch holds the category trimmed and upper-cased by the constructor. cCustId and cSearchStr
    ''' keep their values as given, and are trimmed only when tested or when the pattern is built.
    ''' </summary>
    Private cCustId, cSearchStr, cWSch As String
    ''' <summary>
    ''' Set by a mouse-up on the grid's data area, so that only a double-click starting there
    ''' selects a row.
    ''' </summary>
    Private lDClick As Boolean
    ' ====================================================================================================
    ' - This program will lookup Invoice by the criteria given
    ' - Parameters Used -
    '   cCustID = Customer ID Given by Customer Invoice Captured Screen from InvCaptured.Vb Program
    '   cSearchStr = The Searching String ie: "G001B103"
    '   cWSch = Which search category: Unit No or Plate No or VIN No or Registration No.  ie: "PLATENO"
    '           PLATENO = Lookup by Customer Plate No.
    '           UNITNO  = Lookup by Unit No.
    '           SIXID   = Lookup by VIN no. It is still considered the same VIN # even if the last digit
    '                     in the CHECKER DI no questioned.
    '                     Vin No is always the same for certain model regardless of Chassis No.
    '           REGNO   = Lookup by Registration No.
    ' ====================================================================================================
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The second argument is the category and the third is the search string. A Nothing argument
    ''' throws on ToString here.
    ''' </summary>
    Friend Sub New(ByVal cCode As String, ByVal cWhich As String, ByVal cSStr As String)
        Me.New()
        cCustId = cCode.ToString()
        cSearchStr = cSStr.ToString()
        cWSch = cWhich.ToString().Trim().ToUpper()
    End Sub

    ''' <summary>
    ''' Picks one of three query shapes. If the search string is non-empty, the category column is
    ''' matched with LIKE on a prefix, and the customer filter is added only when a customer code is
    ''' given. If only the customer code is given, the query filters by customer alone, whatever the
    ''' category. With neither, every invoice is listed. For example, search " G001 ", customer
    ''' "C12" and PLATENO give PLATENO LIKE on "G001%" plus the CUST_ID test.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cWhich As String)
        Dim lErr As Boolean = True
        Dim cSearch, cFields As String
        Dim cSql As String = ""
        Dim dsInvoice As New DataSet
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        cFields = "PLATENO, SIXID, REGNO, UNITNO, INVOICE, CUST_ID, COMPANY, PHONE, INVDATE, VEH_ID"
        If cSearchStr.ToString().Trim().Length > 0 Then
            ' The trailing % turns the search text into a starts-with pattern.
            cSearch = cSearchStr.ToString().Trim() & "%"
            If cCustId.ToString().Trim().Length > 0 Then
                If cWhich = "PLATENO" Then
                    cSql = "SELECT " & cFields & " FROM INVOICE WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString()) & " AND PLATENO LIKE " & SysFunc.PrepareStr(cSearch.ToString()) & " ORDER BY INVOICE DESC"
                End If
                If cWhich = "SIXID" Then
                    cSql = "SELECT " & cFields & " FROM INVOICE WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString()) & " AND SIXID LIKE " & SysFunc.PrepareStr(cSearch.ToString()) & " ORDER BY INVOICE DESC"
                End If
                If cWhich = "REGNO" Then
                    cSql = "SELECT " & cFields & " FROM INVOICE WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString()) & " AND REGNO LIKE " & SysFunc.PrepareStr(cSearch.ToString()) & " ORDER BY INVOICE DESC"
                End If
                If cWhich = "UNITNO" Then
                    cSql = "SELECT " & cFields & " FROM INVOICE WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString()) & " AND UNITNO LIKE " & SysFunc.PrepareStr(cSearch.ToString()) & " ORDER BY INVOICE DESC"
                End If
            Else
                If cWhich = "PLATENO" Then
                    cSql = "SELECT " & cFields & " FROM INVOICE WHERE PLATENO Like " & SysFunc.PrepareStr(cSearch.ToString()) & " ORDER BY INVOICE DESC"
                End If
                If cWhich = "SIXID" Then
                    cSql = "SELECT " & cFields & " FROM INVOICE WHERE SIXID Like " & SysFunc.PrepareStr(cSearch.ToString()) & " ORDER BY INVOICE DESC"
                End If
                If cWhich = "REGNO" Then
                    cSql = "SELECT " & cFields & " FROM INVOICE WHERE REGNO Like " & SysFunc.PrepareStr(cSearch.ToString()) & " ORDER BY INVOICE DESC"
                End If
                If cWhich = "UNITNO" Then
                    cSql = "SELECT " & cFields & " FROM INVOICE WHERE UNITNO Like " & SysFunc.PrepareStr(cSearch.ToString()) & " ORDER BY INVOICE DESC"
                End If
            End If
        ElseIf cCustId.ToString().Trim().Length > 0 Then
            If cWhich = "PLATENO" Then
                cSql = "SELECT " & cFields & " FROM INVOICE WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString()) & " ORDER BY INVOICE DESC"
            End If
            If cWhich = "SIXID" Then
                cSql = "SELECT " & cFields & " FROM INVOICE WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString()) & " ORDER BY INVOICE DESC"
            End If
            If cWhich = "REGNO" Then
                cSql = "SELECT " & cFields & " FROM INVOICE WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString()) & " ORDER BY INVOICE DESC"
            End If
            If cWhich = "UNITNO" Then
                cSql = "SELECT " & cFields & " FROM INVOICE WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString()) & " ORDER BY INVOICE DESC"
            End If
        Else
            cSql = "SELECT " & cFields & " FROM INVOICE ORDER BY INVOICE DESC"
        End If
        ' An unknown category leaves cSql empty in the branches above, so it falls back to listing
        ' all invoices.
        If cSql.ToString().Trim().Length = 0 Then
            cSql = "SELECT " & cFields & " FROM INVOICE ORDER BY INVOICE DESC"
        End If
        ' Reruns the same query after each error message and leaves once the grid is bound, or on
        ' Cancel with the grid left unbound.
        Do While lErr
            Dim daInvoice As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString(), SysVar.TConn)}
            Try
                daInvoice.Fill(dsInvoice, "INVOICE")
                DbgInvSch.SetDataBinding(dsInvoice, "INVOICE", True)
                lErr = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lErr = False
                End If
            Finally
                ' Disposes the command and the adapter, not the shared SysVar.TConn connection.
                daInvoice.SelectCommand.Dispose() : daInvoice.Dispose()
            End Try
        Loop
        ' Restores the cursor on both exits, after success and after Cancel.
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the search state when the form closes.
    ''' </summary>
    Private Sub LookURSP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCustId = Nothing
        cSearchStr = Nothing
        cWSch = Nothing
        lDClick = False
    End Sub

    Private Sub LookURSP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Outside the grid, Enter moves focus on like Tab. Inside the grid, Enter is left to
        ' DbgInvSch_KeyDown, which selects a row.
        If e.KeyCode = Keys.Return AndAlso Not DbgInvSch.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub LookURSP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(DbgInvSch, "Invoice List")
        ToolTip.SetToolTip(BtnSelect, "Select Invoice Highlighted and exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search Invoice Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Invoice records")
        ' Starts with no pending double-click, so the grid must see a mouse-up on its data area
        ' first.
        lDClick = False
        ' Each category sets its own title and caption and loads the grid. An unrecognised
        ' category loads nothing here, and the grid stays empty until Browse is pressed.
        If cWSch = "PLATENO" Then
            Text = "Search / Browse by Plate Number"
            DbgInvSch.Caption = "Invoice List by Customer and Plate Number"
            OpenDatabases("PLATENO")
        End If
        If cWSch = "UNITNO" Then
            Text = "Search / Browse by Unit Number"
            DbgInvSch.Caption = "Invoice List by Customer and Unit Number"
            OpenDatabases("UNITNO")
        End If
        If cWSch = "SIXID" Then
            Text = "Search / Browse by VIN (8 Digits)"
            DbgInvSch.Caption = "Invoice List by Customer and VIN (8 Digits)"
            OpenDatabases("SIXID")
        End If
        If cWSch = "REGNO" Then
            Text = "Search / Browse by Registration Number"
            DbgInvSch.Caption = "Invoice List by Customer and Registration Number"
            OpenDatabases("REGNO")
        End If
        DbgInvSch.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbgInvSch)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        ' Drops the customer and search string given to the constructor, so every invoice is listed.
        cCustId = "" : cSearchStr = ""
        ' With both fields blank, OpenDatabases takes its list-everything branch. The blanks stay
        ' in place, so each later Browse also lists everything.
        OpenDatabases(cWSch.ToString())
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' A single space, not an empty string, is what a caller receives after Exit.
        SysVar.iStrData = " "
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        ' Stays empty when no row is current, yet the dialog still returns OK.
        SysVar.iStrData = ""
        If DbgInvSch.Bookmark >= 0 Then
            ' Reads grid column index 5 of the highlighted row. Reordering the grid's columns
            ' changes which value is handed back.
            SysVar.iStrData = DbgInvSch(DbgInvSch.Bookmark, 5).ToString().ToString().Trim()
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DbgInvSch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbgInvSch.DoubleClick
        ' The flag comes from the mouse-up of the first click, so double-clicks on headers or the
        ' filter bar do not select anything.
        If lDClick Then
            BtnSelect_Click(sender, e)
        End If
        ' Reset after every double-click, so the next one again needs a fresh mouse-up on the data
        ' area.
        lDClick = False
    End Sub

    Private Sub DbgInvSch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbgInvSch.KeyDown
        ' Enter in the grid selects the current row and closes the dialog.
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbgInvSch_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbgInvSch.MouseUp
        ' Only a release over data cells arms the double-click. Releases anywhere else disarm it.
        If DbgInvSch.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
            Return
        End If
        lDClick = False
    End Sub

    Private Sub DbgInvSch_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbgInvSch.FormatText
        ' Column index 10 lies past the ten queried fields, indexes 0 to 9. It shows a 1-based row
        ' number, so row 0 displays "1".
        If e.ColIndex = 10 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
