' Shows a grid of vehicle decal records whose MVDATE falls between today and a set number of days
' ahead, joined with customer contact details. The user can print or e-mail that list for all
' customers, or for the customer of the current row. On load, the SYSVALUE row supplies the SMTP
' server and the day count. LoadDecal then queries DECINV, keeps only rows whose CUST_ID is found
' in SysVar.TCustomerTable, and fills the in-memory DECTAB table that CreateDecTable builds in
' dsInv. That one DataSet is bound to DbGTruck and handed to the PrDecal and DecalEmail dialogs,
' with a customer id or a single space as the filter argument.
Imports VistaDB
Public Class FrmDecal
    ''' <summary>
    ''' Set by a mouse-up over the grid's data cells and cleared after each double-click, so only a
    ''' double-click that ends on a data row sends the single-customer e-mail.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' SMTP server name read from SYSVALUE; when it is blank, both e-mail buttons return without
    ''' any message.
    ''' </summary>
    Dim cEMailServer As String
    ''' <summary>
    ''' Day count from SYSVALUE that sets how far ahead of today LoadDecal looks; a value of 0 makes
    ''' LoadDecal use 15.
    ''' </summary>
    Dim nDecalDays As Long
    ''' <summary>
    ''' Replaced on each CreateDecTable call and holds the single table DECTAB; the grid binds to
    ''' it, and the print and e-mail dialogs receive the same object.
    ''' </summary>
    Dim dsInv As DataSet                            'Create new dataset to create needed table
    '
    Private Sub BtnSet(ByVal lSet As Boolean) 'Enable or disable the buttons
        ' Callers pass False just before ShowDialog and True right after Dispose, so the buttons
        ' are off only while a print or e-mail dialog is open.
        BtnPrint.Enabled = lSet
        BtnPrintOne.Enabled = lSet
        BtnEMail.Enabled = lSet
        BtnEmailOne.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub
    '
    Private Sub LoadSysValueEMailDefaults()
        Dim lLoadRetry As Boolean = True 'Set error testing
        '
        Dim TempDataSet As New DataSet
        Dim TempSQLString As String
        '
        cEMailServer = ""
        nDecalDays = 0
        TempSQLString = "SELECT EMAILSERVER, DECALDAYS FROM SYSVALUE"
        ' The loop ends when Fill succeeds or the user cancels; each failure shows the error and
        ' offers to try the same query again.
        While lLoadRetry
            Try
                Dim TempCommand As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(TempSQLString.ToString, SysVar.TConn)
                }
                TempCommand.Fill(TempDataSet, "SYSVALUE")
                '
                lLoadRetry = False
                TempCommand.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lLoadRetry = False
                    ' Adding an empty SYSVALUE table on cancel lets the loop below run zero times
                    ' instead of failing on a missing table.
                    If Not TempDataSet.Tables.Contains("SYSVALUE") Then TempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        End While
        ' Every row overwrites both values, so with more than one SYSVALUE row the last row read
        ' wins; with no rows, the reset values stay.
        For i = 0 To TempDataSet.Tables("SYSVALUE").Rows.Count - 1
            nDecalDays = TempDataSet.Tables("SYSVALUE").Rows(i).Item("DECALDAYS")
            cEMailServer = TempDataSet.Tables("SYSVALUE").Rows(i).Item("EMAILSERVER").ToString.Trim
        Next
        TempDataSet.Dispose()
    End Sub
    Private Sub FrmDecal_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clearing the flag keeps a pending mouse-up from starting an e-mail; dsInv, disposed
        ' next, was created by CreateDecTable during Load.
        lDClick = False
        'Cleanup tables created
        dsInv.Dispose()
        GC.Collect()
    End Sub
    '
    Private Sub FrmDecal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown 'Change enter to tab keystroke
        ' Enter moves focus to the next control as Tab would; suppressing the key press stops the
        ' Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then 'Enter key hit
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    '
    Private Sub FrmDecal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load 'This is used to load decal list
        ToolTip.SetToolTip(BtnPrint, "Print MVI Decal Expiry List Displayed")
        ToolTip.SetToolTip(BtnEMail, "E-Mail MVI Decal Expiry Notification to all Customers with E-Mail Address")
        ToolTip.SetToolTip(BtnPrintOne, "Print MVI Decal Expiry List of Customer Selected")
        ToolTip.SetToolTip(BtnEmailOne, "E-Mail MVI Decal Expiry Notification to Customer selected")
        ToolTip.SetToolTip(BtnExit, "Close and Exit MVI Decal Expiry Screen")
        lDClick = False
        ' The defaults must load first, because LoadDecal reads nDecalDays to size its date
        ' window.
        LoadSysValueEMailDefaults()
        LoadDecal()
        DbGTruck.FilterBar = True                             'Display the filter bar on the show
        SysFunc.SetFilterEscapeChar(DbGTruck) 'Modify esc key to reset search item
        Cursor.Current = Cursors.Default
    End Sub
    '
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click
        ' A negative Bookmark means the grid has no current row, for example when the list or the
        ' filtered view is empty, so nothing is sent.
        If DbGTruck.Bookmark < 0 Then
            Exit Sub
        End If
        '
        If cEMailServer.ToString.Trim.Length <= 0 Or SysVar.iUserEmail.ToString.Trim.Length <= 0 Then
            Exit Sub
        End If
        '
        If InStr(SysVar.iUserEmail.ToString, "@", CompareMethod.Text) <= 0 Then
            MsgBox("FROM E-Mail Address or E-Mail SMTP Server name missing", MsgBoxStyle.Critical, "E-Mail Setup Required")
            Exit Sub
        End If
        '
        If MsgBox("E-Mail to all Customers with valid e-mail addresses in the list?", MsgBoxStyle.YesNo, "E-Mail to all Customers in the list") = MsgBoxResult.Yes Then
            'Create New instance of the DecalEmail form object and display, dispose of form after use            
            Dim TempDecalemail As New DecalEmail(" ", dsInv)
            ' A single space as the first argument is what this form passes for the whole list;
            ' the single-customer buttons pass a CUST_ID instead.
            BtnSet(False)
            TempDecalemail.ShowDialog(Me)
            TempDecalemail.Dispose()
            BtnSet(True)
        End If
    End Sub
    '
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form was opened with ShowDialog, setting DialogResult closes it and the caller
        ' receives Yes.
        DialogResult = DialogResult.Yes 'Close Form
    End Sub
    '
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If DbGTruck.Bookmark < 0 Then
            Exit Sub
        End If
        'Create New instance of the PrDecal form object and display, dispose of form after use
        Dim TempPrDecal As New PrDecal(" ", dsInv)
        ' PrDecal gets the whole dsInv, and the single space in place of a CUST_ID matches what
        ' BtnEMail_Click passes for the full list.
        BtnSet(False)
        TempPrDecal.ShowDialog(Me)
        TempPrDecal.Dispose()
        BtnSet(True)
    End Sub
    '
    Private Sub DbGTruck_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGTruck.DoubleClick
        ' lDClick is true only when the last mouse-up hit the data area, so double-clicks on
        ' headers, the filter bar or empty space do nothing; the flag is cleared either way.
        If lDClick Then 'Process E-Mail for Double click
            BtnEmailOne_Click(sender, e)
        End If
        lDClick = False
    End Sub
    '
    Private Sub DbGTruck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGTruck.KeyDown 'Do not allow Return
        ' Return inside the grid is marked handled here, apart from the form-level Enter-to-Tab
        ' handling.
        If e.KeyCode = Keys.Return Then
            e.Handled = True
        End If
    End Sub
    '
    Private Sub DbGTruck_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGTruck.MouseUp
        ' PointAt classifies the release point; any region other than AtDataArea, such as a
        ' caption or the filter bar, clears the flag.
        If DbGTruck.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    '
    Private Sub BtnPrintOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintOne.Click
        If DbGTruck.Bookmark < 0 Then
            Exit Sub
        End If
        ' The customer of the current grid row is what the customer print gets as its filter, while
        ' the full-list print passes a single space.
        Dim cSearchVeh As String = DbGTruck(DbGTruck.Bookmark, "CUST_ID").ToString 'Load the customer on the decal file
        'Create New instance of the PrDecal form object and display, dispose of form after use 
        Dim TempPrDecal As New PrDecal(cSearchVeh.ToString, dsInv)
        BtnSet(False)
        TempPrDecal.ShowDialog(Me)
        TempPrDecal.Dispose()
        BtnSet(True)
    End Sub
    '
    Private Sub BtnEmailOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEmailOne.Click
        Dim cSearchVeh As String
        If DbGTruck.Bookmark < 0 Then
            Exit Sub
        End If
        ' These are the same checks and messages as in BtnEMail_Click; they also guard the
        ' double-click path, which calls this handler directly.
        If cEMailServer.ToString.Trim.Length <= 0 Or SysVar.iUserEmail.ToString.Trim.Length <= 0 Then
            Exit Sub
        End If
        If InStr(SysVar.iUserEmail, "@", CompareMethod.Text) <= 0 Then
            MsgBox("FROM E-Mail Address or E-Mail SMTP Server name missing", MsgBoxStyle.Critical, "E-Mail Setup Required")
            Exit Sub
        End If
        ' Same customer as in the print; the full-list e-mail passes a single space instead of a
        ' value from the grid.
        cSearchVeh = DbGTruck(DbGTruck.Bookmark, "CUST_ID").ToString
        If MsgBox("E-Mail Customer Selected?", MsgBoxStyle.YesNo, "E-Mail Customer selected") = MsgBoxResult.Yes Then
            ' The dialog receives the full dsInv together with the chosen CUST_ID.
            Dim TempDecalemail As New DecalEmail(cSearchVeh.ToString, dsInv)
            BtnSet(False)
            TempDecalemail.ShowDialog(Me)
            TempDecalemail.Dispose()
            BtnSet(True)
        End If
    End Sub
    '
    Private Sub DbGTruck_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTruck.FormatText
        ' Column index 13 displays a 1-based position instead of its bound value: row 0 shows 1,
        ' and row 9 shows 10.
        If e.ColIndex = 13 Then
            e.Value = e.Row + 1
        End If
    End Sub
    '
    Private Sub LoadDecal()

        'Create Status form Object
        Dim DBStatus As New FrmStatus
        ' The status window stays up during the query and the row build, and is disposed at the
        ' end.
        DBStatus.Show("Processing Decal Expiry List.... Please wait.....")
        '
        Dim nDecalExpDays As Long = nDecalDays 'Set moved days Period or Set default
        ' A stored value of 0, which is also the value left after a failed SYSVALUE load, becomes
        ' 15, so the window runs from today through 15 days ahead; a stored 30 gives today through
        ' 30 days ahead.
        If nDecalExpDays = 0 Then
            nDecalExpDays = 15
        End If
        Cursor.Current = Cursors.WaitCursor
        '
        'Initialize datatable and dataset
        CreateDecTable()
        Dim TempSQLString As String
        Dim TempDate As DateTime = Now.Date
        ' Both bounds use the date part only, and the query compares MVDATE against them with >=
        ' and <=.
        Dim TempMoveDate As DateTime = Now.Date.AddDays(nDecalExpDays)
        Dim TempField As String
        '
        Dim TempDataSet As New DataSet
        Dim TempRecordCount As Integer
        Dim TempCustId As String

        Dim lLoadRetry As Boolean = True 'Set error testing
        TempField = "MVDATE, CUST_ID, TRUCKID, UNITNO, PLATENO, VEH_ID, CONFIRMATION, REGNO, DECAL, SIXID"
        ' The dates go into the SQL text as quoted strings made by SysFunc helpers. Ordering by
        ' CUST_ID, then MVDATE, puts each customer's rows together, and DECTAB keeps that order
        ' because rows are added as read.
        TempSQLString = "SELECT " + TempField.ToString + " FROM DECINV WHERE(" &
                        "MVDATE >= '" & SysFunc.RetDBFromDateFormatTime(TempDate.Date) & "' AND " &
                        "MVDATE <= '" & SysFunc.RetDBDateFormatTime(TempMoveDate.Date) & "')"
        'Build Sort by the Move Date
        TempSQLString += " ORDER BY CUST_ID, MVDATE"
        ' The loop ends when Fill succeeds or the user cancels; each failure shows the error and
        ' offers to run the same query again.
        While lLoadRetry
            Try
                Dim TempCommand As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(TempSQLString.ToString, SysVar.TConn)
                }
                TempCommand.Fill(TempDataSet, "DECINV")
                '
                lLoadRetry = False
                TempCommand.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "MVI Decal Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lLoadRetry = False
                    ' An empty DECINV table on cancel makes the row loop run zero times and leaves
                    ' an empty grid bound.
                    If Not TempDataSet.Tables.Contains("DECINV") Then TempDataSet.Tables.Add("DECINV")
                End If
            End Try
        End While
        Dim dRow As DataRow
        For TempRecordCount = 0 To TempDataSet.Tables("DECINV").Rows.Count - 1
            TempCustId = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("CUST_ID").ToString.Trim
            ' Decal rows whose trimmed CUST_ID, passed through SysFunc.PrepareStr, is not found in
            ' the customer table are skipped entirely, so the grid shows only decals with a
            ' matching customer.
            If SysVar.TCustomerTable.Find("CUST_ID:" + SysFunc.PrepareStr(TempCustId.ToString), "CUSTOMER_CUSTID", False, False) Then
                dRow = dsInv.Tables("DECTAB").NewRow()
                ' TRUCKID is copied untrimmed because its DECTAB column is Int64. The string
                ' columns are trimmed and must fit their MaxLength, since a longer value makes the
                ' assignment throw.
                dRow("TRUCKID") = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("TRUCKID")
                dRow("UNITNO") = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("UNITNO").ToString.Trim
                dRow("PLATENO") = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("PLATENO").ToString.Trim
                dRow("VEH_ID") = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("VEH_ID").ToString.Trim
                '
                dRow("CONFIRMATION") = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("CONFIRMATION").ToString.Trim
                dRow("REGNO") = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("REGNO").ToString.Trim
                dRow("DECALNO") = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("DECAL").ToString.Trim
                dRow("SIXID") = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("SIXID").ToString.Trim
                ' A null MVDATE is left unset, so the DECTAB cell stays DBNull.
                If Not IsDBNull(TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("MVDATE")) Then
                    dRow("MVDATE") = TempDataSet.Tables("DECINV").Rows(TempRecordCount).Item("MVDATE")
                End If
                ' Every row gets today's date, the day the list was built.
                dRow("GENDATE") = Now.Date
                '
                dRow("CUST_ID") = DBFOpen.GetStrData(SysVar.TCustomerTable, "CUST_ID").ToString.Trim
                dRow("COMPANY") = DBFOpen.GetStrData(SysVar.TCustomerTable, "COMPANY").ToString.Trim
                dRow("CONTACT") = DBFOpen.GetStrData(SysVar.TCustomerTable, "CONTACT").ToString.Trim
                dRow("PHONE") = DBFOpen.GetStrData(SysVar.TCustomerTable, "PHONE").ToString
                dRow("CELLNO") = DBFOpen.GetStrData(SysVar.TCustomerTable, "CELLNO").ToString
                dRow("FAX") = DBFOpen.GetStrData(SysVar.TCustomerTable, "FAX").ToString
                dRow("EMAIL") = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMAIL").ToString.Trim
                dRow("EMAIL2") = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMAIL2").ToString.Trim
                dRow("EMAIL3") = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMAIL3").ToString.Trim
                '
                dsInv.Tables("DECTAB").Rows.Add(dRow)
            End If

        Next
        ' Binding happens once, after all rows are added, so the grid is filled in one step.
        DbGTruck.SetDataBinding(dsInv, "DECTAB", True)
        DbGTruck.Refresh()
        Cursor.Current = Cursors.Default
        DBStatus.Dispose()
    End Sub
    '
    Private Sub CreateDecTable()
        ' DECTAB is the shape shared by the grid and the print and e-mail dialogs; its column
        ' names are the keys used by LoadDecal and by the grid's CUST_ID reads.
        Dim dTable As New DataTable("DECTAB")
        ' TRUCKID is marked ReadOnly, so it can be set on a new row but throws if changed after
        ' the row is added to the table.
        Dim dColumn As New DataColumn With {
            .DataType = System.Type.GetType("System.Int64"),
            .ColumnName = "TRUCKID",
            .ReadOnly = True,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "UNITNO",
            .MaxLength = 15,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "PLATENO",
            .MaxLength = 15,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "VEH_ID",
            .MaxLength = 20,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "REGNO",
            .MaxLength = 15,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "DECALNO",
            .MaxLength = 15,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.DateTime"),
            .ColumnName = "MVDATE",
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "SIXID",
            .MaxLength = 8,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "CUST_ID",
            .MaxLength = 20,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)
        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "COMPANY",
            .MaxLength = 50,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)
        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "CONTACT",
            .MaxLength = 30,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)
        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "PHONE",
            .MaxLength = 14,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "FAX",
            .MaxLength = 14,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "CELLNO",
            .MaxLength = 14,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)
        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "EMAIL",
            .MaxLength = 60,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)
        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "EMAIL2",
            .MaxLength = 60,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "EMAIL3",
            .MaxLength = 60,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.DateTime"),
            .ColumnName = "GENDATE",
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)

        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "USERID",
            .MaxLength = 10,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)
        '
        dColumn = New DataColumn With {
            .DataType = System.Type.GetType("System.String"),
            .ColumnName = "CONFIRMATION",
            .MaxLength = 15,
            .ReadOnly = False,
            .Unique = False
        }
        dTable.Columns.Add(dColumn)
        '
        dsInv = New DataSet
        ' A fresh DataSet replaces whatever dsInv held, so each call starts from an empty DECTAB.
        dsInv.Tables.Add(dTable)
        dColumn.Dispose()
    End Sub
End Class
