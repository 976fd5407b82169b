' Lists one-time customers from the CASHCUST table in a grid and lets the user search them by
' company-name prefix or phone prefix. Every search goes through OpenCashCustDB, which builds the
' query, fills a fresh DataSet and rebinds the grid. Leaving the name box or the phone box runs a
' search and clears the other box, so only one filter is in effect at a time. The move button
' passes the selected row's COMPID to CashToCust, and then reloads the default list if that dialog
' returns OK. Option Compare Text makes the cWhich = "NAME" tests case-insensitive.
Option Compare Text
Imports VistaDB, VistaDB.DDA, VistaDB.Provider
Public Class CashCust

    Private Sub OpenCashCustDB(ByVal cSearch As String, ByVal cWhich As String)
        ' OPEN DATA BASE
        Dim SQLSelect As String
        Dim cFields, cSrchStr As String
        Dim lOpen As Boolean = True
        Dim tAdapt As VistaDBDataAdapter
        ' A new DataSet on each call means a new search replaces the grid rows rather than adding
        ' to them.
        Dim Tds As New DataSet

        cFields = "COMPANY, ADDR1, CITY, CONTACT, PHONE, COMPID"

        cSrchStr = cSearch.ToString.Trim.ToUpper
        SQLSelect = "SELECT " & cFields.ToString & " FROM CASHCUST"
        ' An empty search returns every row ordered by company. A cWhich other than NAME or PHONE
        ' with a non-empty search adds no WHERE or ORDER BY.
        If cSrchStr.ToString.Trim.Length > 0 Then
            ' The trailing % turns the search into a prefix match, e.g. "smi" becomes "SMI%",
            ' which matches UPPER(COMPANY) "SMITH CO".
            cSrchStr = cSrchStr.ToString.Trim & "%"
            If cWhich = "NAME" Then SQLSelect = SQLSelect.ToString & " WHERE UPPER(COMPANY) LIKE " & SysFunc.PrepareStr(cSrchStr.ToString) & " ORDER BY COMPANY"
            If cWhich = "PHONE" Then SQLSelect = SQLSelect.ToString & " WHERE PHONE LIKE " & SysFunc.PrepareStr(cSrchStr.ToString) & " ORDER BY PHONE"
        Else
            SQLSelect = SQLSelect.ToString & "  ORDER BY COMPANY"
        End If

        ' lOpen is cleared after Fill and binding succeed, or when Cancel is chosen; any exception
        ' shows the message and the query runs again only if Retry is chosen.
        Do While lOpen
            Try
                tAdapt = New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(SQLSelect.ToString(), SysVar.TConn)
                }
                tAdapt.Fill(Tds, "CASHCUST")

                DbGCashCust.SetDataBinding(Tds, "CASHCUST", True)
                lOpen = False

                tAdapt.Dispose()
            Catch Excep As Exception
                If MsgBox(Excep.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "One-Time Customer Database Connection - SQL Error") <> MsgBoxResult.Retry Then lOpen = False
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Disables both buttons while the move dialog is open.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnToCust.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub

    Private Sub CashCust_Load(sender As Object, e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(TxtSchName, "Enter One-Time Customer Name you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter One-Time Customer Telephone # you are looking for")

        ToolTip.SetToolTip(BtnToCust, "Move One-Time Customer Selected to On-Account Customer")
        ToolTip.SetToolTip(BtnExit, "Close and Exit One-time Customer Screen")

        ' The initial list is limited to companies whose names start with A.
        OpenCashCustDB("A", "NAME")

        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        ' With literals not saved, Value holds only the typed digits, so the phone search compares
        ' digits without the mask's brackets, space or dash.
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = SysFunc.RetClientDefault("PHONE")

        DbGCashCust.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGCashCust)


        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CashCust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab, and the original key is suppressed so the focused control
            ' never receives it.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub CashCust_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnToCust_Click(sender As Object, e As EventArgs) Handles BtnToCust.Click
        Dim nKey As Long
        Dim Frm As CashToCust

        ' A negative Bookmark means no grid row is current.
        If DbGCashCust.Bookmark >= 0 Then
            nKey = CLng(DbGCashCust(DbGCashCust.Bookmark, "COMPID").ToString)
            If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
                ' MOVE SELECTED ONE-TIME CUSTOMER TO ON-ACCOUNT CUSTOMER LIST
                Frm = New CashToCust(nKey)

                BtnSet(False)
                If Frm.ShowDialog(Me) = (System.Windows.Forms.DialogResult.OK) Then
                    ' After a successful move the grid returns to the default A list, and the
                    ' user's current search is dropped.
                    OpenCashCustDB("A", "NAME")
                End If
                Frm.Dispose()
                BtnSet(True)
            End If
        End If
    End Sub

    Private Sub DbGCashCust_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGCashCust.FormatText
        ' Column 5 is COMPID. It is displayed as the row number (first row shows "1"), while the
        ' underlying value read by BtnToCust_Click is unchanged.
        If e.ColIndex = 5 Then e.Value = CStr(e.Row + 1)
    End Sub

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim cSearch As String

        cSearch = TxtSchName.Text.ToString.Trim
        If cSearch.ToString.Length > 0 Then
            ' Clearing the phone box keeps the two searches mutually exclusive.
            TdbPhone.Clear()
            OpenCashCustDB(cSearch.ToString(), "NAME")
        End If

    End Sub

    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim cSearch As String

        cSearch = TdbPhone.Value.ToString.Trim
        ' At least four characters are required before a phone search runs.
        If cSearch.ToString.Length > 3 Then
            TxtSchName.Clear()
            OpenCashCustDB(cSearch.ToString(), "PHONE")
        End If
    End Sub

End Class
