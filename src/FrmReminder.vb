' Drives a maintenance-reminder screen: it lists scheduled truck maintenance for a date range and
' an optional customer, lets the user edit, delete or print those schedules, and e-mails reminders
' for one row or every row. OpenDatabases fills the dataset that the grid is bound to, and every
' grid action reads the current row's cells by position, so the column list in OpenDatabases and
' the grid handlers must stay in step. The three customer fields validate one another by looking
' up CUSTOMER and filling in the others on a match. The e-mail path runs from a button handler,
' which gathers addresses, to CreateEmailStrAll, which builds the body, to SendEMailNow, which
' reads the SMTP settings and sends.
Imports VistaDB.Provider
Imports VistaDB.DDA
Imports System.Text

Public Class FrmReminder
    ''' <summary>
    ''' Holds the query result that the grid is bound to; it is replaced on each OpenDatabases call
    ''' and disposed when the form closes.
    ''' </summary>
    Private dsRem As DataSet
    ''' <summary>
    ''' Set by MouseUp only when the pointer is over grid data, so a double-click on headers or
    ''' empty space does nothing.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Set by column moves or resizes; it makes FormClosing offer to save the grid layout.
    ''' </summary>
    Private lColChg As Boolean
    ''' <summary>
    ''' Comes from the constructor; when False, the load-time search stays silent on an empty
    ''' result, and OpenDatabases then sets it True so later searches report empty results.
    ''' </summary>
    Private lDisp As Boolean

    Private Sub LookCustId()
        ' LookCust writes the chosen value into Sysvar.iStrData. It is reset first so a stale
        ' value from an earlier lookup cannot leak in, and it is read back only when the dialog
        ' returns OK.
        Sysvar.iStrData = " "
        Dim ThisForm As LookCust = New LookCust(TxtSchId.Text.ToString, "CUSTID")
        'This is necessary to allow the form to be automatically disposed when Close() is called for the form.
        If ThisForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtSchId.Text = Sysvar.iStrData.ToString.Trim
        End If
        ThisForm.Dispose()
    End Sub

    Private Sub LookCustPhone()
        ' Same shared-variable exchange as LookCustId, seeded with the phone value and lookup key
        ' "PHONE".
        Sysvar.iStrData = " "
        Dim ThisForm As LookCust = New LookCust(TdbPhone.Value.ToString, "PHONE")
        'This is necessary to allow the form to be automatically disposed when Close() is called for the form.
        If ThisForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TdbPhone.Value = Sysvar.iStrData.ToString.Trim
        End If
        ThisForm.Dispose()
    End Sub

    Private Sub LookCustName()
        ' Same shared-variable exchange as LookCustId, seeded with the typed name and lookup key
        ' "NAME".
        Sysvar.iStrData = " "
        Dim ThisForm As LookCust = New LookCust(TxtSchName.Text.ToString, "NAME")
        'This is necessary to allow the form to be automatically disposed when Close() is called for the form.
        If ThisForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtSchName.Text = Sysvar.iStrData.ToString.Trim
        End If
        ThisForm.Dispose()
    End Sub

    Private Sub OpenDatabases()
        ' Rebuilds the grid's data from the date range and optional customer code. A failed date
        ' check exits before touching dsRem, so the grid keeps its previous rows.
        Dim cCSCust As String
        Dim cSqlStr As String
        Dim cSchId As String
        Dim dFromDate As Date
        Dim dToDate As Date

        ' Other handlers read grid cells by position: 1 for the customer code, 5 for the truck, 6
        ' for the maintenance id; DbGRem_FormatText numbers 7 where the layout marks it for that.
        ' Reordering this list or the grid columns changes what those positions return.
        cCSCust = "SCHDATE, CUST_ID, MAINTDESC, UNITNO, PLATENO, TRUCK.TRUCKID, MAINTID, MAINTSCH.TRUCKID"

        ' Both dates must be set and From may not be after To. For example, From = the 10th and To
        ' = the 9th shows the error and loads nothing; equal dates are accepted.
        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            dFromDate = CDate(C1DFromDate.Value)
            dToDate = CDate(C1DToDate.Value)
            If dFromDate.Date > dToDate.Date Then
                MsgBox("Error in Maintenance Schedule Date Range!", vbOKOnly, "Maintenance Schedule Date Range Validation")
                Exit Sub
            End If
        Else
            MsgBox("Error in Maintenance Schedule Date Range!", vbOKOnly, "Maintenance Schedule Date Range Validation")
            Exit Sub
        End If

        cSchId = TxtSchId.Text.ToString.Trim

        ' The inner join drops schedules whose TRUCKID has no TRUCK row, so such schedules never
        ' appear in the grid.
        cSqlStr = "SELECT " & cCSCust.ToString & " FROM MAINTSCH INNER JOIN TRUCK ON MAINTSCH.TRUCKID = TRUCK.TRUCKID WHERE "
        dFromDate = CDate(Me.C1DFromDate.Text.ToString)
        dToDate = CDate(Me.C1DToDate.Text.ToString)

        ' The From bound goes through RetDBFromDateFormatTime and the To bound through
        ' RetDBDateFormatTime. Each date is truncated to its day first, so the range is given per
        ' day rather than per time of day.
        cSqlStr = cSqlStr.ToString & " (SCHDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dFromDate.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dToDate.Date) & "')"

        ' An empty customer code means all customers. A non-empty code is passed through
        ' FillInSpace at width 20, the same width the customer validators use, before it is
        ' compared for equality.
        If cSchId.ToString.Length > 0 Then
            If cSchId.ToString.Length < 20 Then
                cSchId = SysFunc.FillInSpace(cSchId.ToString, 20)
            End If
            cSqlStr = cSqlStr.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(cSchId.ToString)
        End If

        ' Sorting by customer and then date groups each customer's reminders together, which is
        ' the row order that BtnEMailAll walks.
        cSqlStr = cSqlStr.ToString & " ORDER BY CUST_ID, SCHDATE"

        Cursor.Current = Cursors.WaitCursor

        Try
            Dim Oadp As New VistaDBDataAdapter
            Oadp.SelectCommand = New VistaDBCommand(cSqlStr.ToString, Sysvar.TConn)
            dsRem = New DataSet
            ' A fill failure is only reported, so the grid is left bound to a new empty dataset,
            ' or to the old one if the failure came before it was replaced.
            Oadp.Fill(dsRem, "MAINTSCH")
            DbGRem.SetDataBinding(dsRem, "MAINTSCH", True)

            Oadp.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Maintenance Schedule Database Connection - SQL Error")
        End Try

        ' A Bookmark below zero means the grid has no current row, which is the same test the
        ' button handlers use to detect an empty grid.
        If lDisp Then
            If DbGRem.Bookmark < 0 Then
                MsgBox("No Maintenance Schedule found!", vbInformation, "Search Maintenance Schedule")
            End If
        Else
            lDisp = True
        End If
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BReset(ByVal lSet As Boolean)
        ' Disables the row-action buttons while a modal action runs so they cannot be started
        ' again. Search and Exit are not included.
        BtnDelete.Enabled = lSet
        BtnEdit.Enabled = lSet
        BtnEMailAll.Enabled = lSet
        BtnEmailOne.Enabled = lSet
        BtnList.Enabled = lSet
    End Sub

    Private Sub FrmReminder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is written to REMSCH.txt under the user data path, and SaveGridLayOut is then
        ' given the same key that Load checks with ExistGridLayout.
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", vbYesNo, "Save Changes To Grid Layout") = vbYes Then
                DbGRem.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "REMSCH.txt")
                SysFunc.SaveGridLayOut("REMSCH")
            End If
        End If

        ' dsRem stays Nothing if the form closes before OpenDatabases has filled it, so it is
        ' disposed only when set.
        If Not dsRem Is Nothing Then
            dsRem.Dispose()
        End If

        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Enter in any control but the grid is turned into Tab and the key is suppressed.
    ''' </summary>
    Private Sub FrmReminder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The grid is excluded so that Enter reaches DBGRem_KeyDown and opens the editor instead
        ' of moving focus.
        If e.KeyCode = Keys.Enter AndAlso Not DbGRem.ContainsFocus Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmReminder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Maintenance Schedule Date to Select Maintenance Schedules")
        ToolTip.SetToolTip(C1DToDate, "Enter To Maintenance Schedule Date to Select Maintenance Schedules")
        ToolTip.SetToolTip(BtnSearch, "Search Maintenance Schedule that Meet your search Criteria")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search Maintenance Schedule Screen")
        ToolTip.SetToolTip(BtnEdit, "Edit / View Maintenance Schedule record Highlighted")
        ToolTip.SetToolTip(BtnList, "Preview list")

        lDClick = False

        ' MaxLength 14 matches the width that TdbPhone_Validating pads to. With SaveLiterals off,
        ' Value holds only the typed digits and not the mask's brackets, space and dash.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper

        ' The default range covers today and tomorrow, so the first search shows schedules due in
        ' the next day.
        C1DFromDate.Value = Now.Date
        C1DToDate.Value = DateAdd(DateInterval.Day, 1, Now.Date)

        lColChg = False

        ' The saved layout is applied before the first fill so the column order is in place when
        ' data binds.
        If SysFunc.ExistGridLayout("REMSCH") Then
            DbGRem.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "REMSCH.txt")
        End If
        DbGRem.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGRem)

        ' This first search runs with lDisp as passed to the constructor, so it can stay silent on
        ' an empty result.
        OpenDatabases()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click

        ' No current row, so there is nothing to edit.
        If DbGRem.Bookmark < 0 Then
            Exit Sub
        End If

        ' Access is checked against the INVOICE_MAINTENANCE screen with rights "WV"; without them
        ' the handler leaves quietly.
        If Not SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Exit Sub
        End If

        BReset(False)

        Dim nMaintId As Long
        Dim nTruckId As Long

        ' Column 6 holds MAINTID and column 5 holds TRUCK.TRUCKID, both from OpenDatabases' column
        ' list. Val turns blank or non-numeric text into 0.
        nMaintId = CLng(Val(DbGRem(DbGRem.Bookmark, 6).ToString))
        nTruckId = CLng(Val(DbGRem(DbGRem.Bookmark, 5).ToString))

        Dim EditMScheudle As EditMaint = New EditMaint(nTruckId, nMaintId, False, "EDIT", Now.Date)

        ' Only an OK result reloads. HighlightRec then finds the same schedule again by MAINTID,
        ' because the reload resets the row position.
        If EditMScheudle.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            OpenDatabases()
            HighlightRec(nMaintId)
        End If

        EditMScheudle.Dispose()

        BReset(True)

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnList.Click
        If DbGRem.Bookmark < 0 Then
            Exit Sub
        End If

        BReset(False)

        ' Prints the grid as bound, landscape with 3-unit margins on every side, through the
        ' grid's own print preview.
        DbGRem.PrintInfo.PageSettings.Landscape = True
        DbGRem.PrintInfo.PageSettings.Margins.Left = 3
        DbGRem.PrintInfo.PageSettings.Margins.Right = 3
        DbGRem.PrintInfo.PageSettings.Margins.Top = 3
        DbGRem.PrintInfo.PageSettings.Margins.Bottom = 3

        DbGRem.PrintInfo.FillAreaWidth = CType(1, C1.Win.C1TrueDBGrid.PrintInfo.FillEmptyEnum)
        DbGRem.PrintInfo.PrintPreview()

        BReset(True)
    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        ' Reruns the query with whatever is in the date and customer fields now.
        OpenDatabases()
    End Sub

    Private Sub DBGRem_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGRem.ColMove
        lColChg = True
    End Sub

    Private Sub DBGRem_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGRem.ColResize
        lColChg = True
    End Sub

    Private Sub DBGRem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGRem.DoubleClick
        ' MouseUp runs before DoubleClick, so lDClick tells whether the click landed on data. A
        ' hit only moves focus to BtnEdit; it does not open the editor.
        If lDClick Then
            BtnEdit.Focus()
        End If
        lDClick = False
    End Sub

    Private Sub DBGRem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGRem.KeyDown
        ' Enter on the grid opens the editor for the current row. The form's KeyDown skips the
        ' grid, so this key is not turned into Tab.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DBGRem_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGRem.MouseUp
        If DbGRem.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub TdbPhone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub

    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.GotFocus
        ' When only three characters are present, the caret is placed just after them so typing
        ' continues from there instead of overwriting them.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then
            TdbPhone.SelectionStart = TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub

    Private Sub TdbPhone_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub

    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating

        Dim cPhone As String

        ' Value holds only digits, so more than three characters means the user went past the
        ' first three, and only then is a lookup run.
        cPhone = TdbPhone.Value.ToString.Trim

        If cPhone.ToString.Trim.Length > 3 Then
            cPhone = SysFunc.FillInSpace(cPhone.ToString, 14)

            Dim dsCust As New DataSet
            Dim cSqlStr As String
            Dim cCSCust As String

            cCSCust = "CUST_ID, COMPANY, PHONE"

            ' This is an exact match on the phone padded to width 14. With several matches, the
            ' loop below leaves the fields set from the last row returned.
            cSqlStr = "SELECT " & cCSCust.ToString & " FROM CUSTOMER WHERE PHONE = " & SysFunc.PrepareStr(cPhone.ToString)

            Try
                Dim Oadp As New VistaDBDataAdapter
                Oadp.SelectCommand = New VistaDBCommand(cSqlStr.ToString, Sysvar.TConn)
                Oadp.Fill(dsCust, "CUSTOMER")
                Oadp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                Exit Sub
            End Try

            Dim lFoundOne As Boolean = False
            Dim nCurRow As Integer = 0

            While nCurRow <= dsCust.Tables("CUSTOMER").Rows.Count - 1

                ' The mask is set again on each match. The phone value itself is not rewritten
                ' here, since it is what was searched for.
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False

                TxtSchId.Text = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("CUST_ID").ToString.Trim

                TxtSchName.Text = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("COMPANY").ToString.Trim

                lFoundOne = True

                nCurRow += 1
            End While

            dsCust.Dispose()

            ' On no match the phone is reset to the client default. e.Cancel is never set, so
            ' focus still moves on after the message.
            If Not lFoundOne Then
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
                MsgBox("Customer Telephone Number NOT on File. Press F5 or Double Click to Search/Browse Customers!", MsgBoxStyle.Critical, "Customer Telephone Number Validation")
            End If
        End If
    End Sub

    Private Sub TxtSchId_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchId.DoubleClick
        LookCustId()
    End Sub

    Private Sub TxtSchId_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustId()
        End If
    End Sub

    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating
        Dim cCustId As String

        ' Code lookups pad to width 20, as in OpenDatabases. A match fills the name and phone from
        ' the customer row.
        cCustId = TxtSchId.Text.ToString.Trim

        If cCustId.ToString.Trim.Length > 0 Then
            cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)

            Dim dsCust As New DataSet
            Dim cSqlStr As String
            Dim cCSCust As String

            cCSCust = "CUST_ID, COMPANY, PHONE"

            cSqlStr = "SELECT " & cCSCust.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString)

            Try
                Dim Oadp As New VistaDBDataAdapter
                Oadp.SelectCommand = New VistaDBCommand(cSqlStr.ToString, Sysvar.TConn)
                Oadp.Fill(dsCust, "CUSTOMER")
                Oadp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                Exit Sub
            End Try

            Dim lFoundOne As Boolean = False
            Dim nCurRow As Integer = 0

            While nCurRow <= dsCust.Tables("CUSTOMER").Rows.Count - 1

                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False

                TxtSchId.Text = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("CUST_ID").ToString.Trim

                TxtSchName.Text = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("COMPANY").ToString.Trim

                TdbPhone.Value = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("PHONE").ToString.Trim

                lFoundOne = True

                nCurRow += 1
            End While

            dsCust.Dispose()

            ' On no match both the code and the name are cleared, so no stale customer stays on
            ' the screen to filter the next search.
            If Not lFoundOne Then
                MsgBox("Customer Code NOT on File. Press F5 or Double Click to Search / Browse Customer!", MsgBoxStyle.Critical, "Customer Code Validation")
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TxtSchName.Clear()
                TxtSchId.Clear()
            End If
        End If
    End Sub

    Private Sub TxtSchName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchName.DoubleClick
        LookCustName()
    End Sub

    Private Sub TxtSchName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchName.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustName()
        End If
    End Sub

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim cCompany As String
        ' The name is upper-cased to match the text box casing and padded to width 50 for an exact
        ' COMPANY comparison. A partial name does not match.
        cCompany = TxtSchName.Text.ToString.Trim.ToUpper
        If cCompany.ToString.Trim.Length > 0 Then
            cCompany = SysFunc.FillInSpace(cCompany.ToString, 50)

            Dim dsCust As New DataSet
            Dim cSqlStr As String
            Dim cCSCust As String

            cCSCust = "CUST_ID, COMPANY, PHONE"

            cSqlStr = "SELECT " & cCSCust.ToString & " FROM CUSTOMER WHERE COMPANY = " & SysFunc.PrepareStr(cCompany.ToString)

            Try
                Dim Oadp As New VistaDBDataAdapter
                Oadp.SelectCommand = New VistaDBCommand(cSqlStr.ToString, Sysvar.TConn)
                Oadp.Fill(dsCust, "CUSTOMER")
                Oadp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                Exit Sub
            End Try

            Dim lFoundOne As Boolean = False
            Dim nCurRow As Integer = 0

            While nCurRow <= dsCust.Tables("CUSTOMER").Rows.Count - 1

                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False

                TxtSchId.Text = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("CUST_ID").ToString.Trim

                TxtSchName.Text = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("COMPANY").ToString.Trim

                TdbPhone.Value = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("PHONE").ToString.Trim

                lFoundOne = True

                nCurRow += 1
            End While

            dsCust.Dispose()

            If Not lFoundOne Then
                MsgBox("Customer Name NOT on File. Press F5 or Double Click to Search Customer Name!", MsgBoxStyle.Critical, "Customer Name Validation")
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TxtSchName.Clear()
                TxtSchId.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the grid cursor to the row whose column 6 (MAINTID) equals nCode. The search starts
    ''' one row past the current row and wraps around.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nRows As Integer
        Dim nCurR As Integer
        Dim nCurRow As Integer

        nRows = DbGRem.Splits(0).Rows.Count
        If nRows <= 0 Then Exit Sub
        nCurR = DbGRem.Row
        nCurRow = 0

        If nRows >= 0 Then
            ' Example with 5 rows and the current row 3: rows 4, 0, 1 and 2 are checked in that
            ' order. If none matches, the loop stops at 3 and the cursor stays where it was.
            nCurRow = (nCurR + 1) Mod nRows
        End If
        While nCurRow <> nCurR
            If CLng(DbGRem(nCurRow, 6)) = nCode Then
                Exit While
            End If
            nCurRow = (nCurRow + 1) Mod nRows
        End While
        DbGRem.Row = nCurRow
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click

        If DbGRem.Bookmark < 0 Then
            Exit Sub
        End If

        ' Deletion needs "W" rights on CUSTOMER_MAINTENANCE, which is a different screen from the
        ' one Edit checks.
        If Not SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            Exit Sub
        End If

        BReset(False)

        If MsgBox("Delete Customer Vehicle Maintenance Schedule Record Selected?", vbYesNo, "Delete Customer Vehicle Maintenance Schedule Record") = vbYes Then
            Dim nMaintId As Long = 0

            ' The record is deleted by its MAINTID from column 6. The grid is then requeried so
            ' the deleted row disappears.
            nMaintId = CLng(Val(DbGRem(DbGRem.Bookmark, 6)))

            DBFOpen.DeleteInt64RecordFromTable("MAINTSCH", "MAINTID", nMaintId)

            OpenDatabases()

            MsgBox("Customer Vehicle Maintenance Schedule Record Deleted!", MsgBoxStyle.Critical, "Delete Customer Vehicle Maintenance Schedule Record")
        End If

        BReset(True)
    End Sub

    ''' <summary>
    ''' Builds the reminder text for one MAINTID and sends it to cToAddr. Both tables are opened by
    ''' the caller and reused across calls, and each call repositions them with Find before reading.
    ''' </summary>
    Private Sub CreateEmailStrAll(ByVal cToAddr As String, ByVal nMaintId As Long, ByVal cCompany As String, ByVal TMSCHTable As IVistaDBTable, ByVal TTRTable As IVistaDBTable)

        Dim cMsg As New StringBuilder
        Dim nTruckId As Long

        Cursor.Current = Cursors.WaitCursor

        ' If the schedule row is not found, nothing is built or sent, and no message is shown.
        If TMSCHTable.Find("MAINTID:" & CStr(nMaintId), "MAINTSCH_MAINTID", False, False) Then

            cMsg.Append(cCompany.ToString.Trim)
            cMsg.AppendLine()
            cMsg.AppendLine()
            cMsg.Append("Vehicle Reminder:  ")
            cMsg.AppendLine()
            cMsg.AppendLine()

            ' The truck is looked up from the schedule's own TruckId rather than the grid's cell.
            nTruckId = DBFOpen.GetInt64Data(TMSCHTable, "TruckId")


            If TTRTable.Find("TRUCKID:" & CStr(nTruckId), "TRUCK_TRUCKID", False, False) Then
                cMsg.AppendFormat("  UNIT #:  " & DBFOpen.GetStrData(TTRTable, "UNITNO").ToString.Trim)
                cMsg.AppendLine()
                cMsg.AppendFormat("PLATE #:  " & DBFOpen.GetStrData(TTRTable, "PlateNO").ToString.Trim)
                cMsg.AppendLine()
                cMsg.AppendFormat("   VIN #:  " & DBFOpen.GetStrData(TTRTable, "VEH_ID").ToString.Trim)
                cMsg.AppendLine()
                ' The reminder-date line and the decal line are written only when their dates are
                ' not null. The line breaks after them are always added, so the body layout stays
                ' the same.
                If Not TMSCHTable.Get("SchDate").IsNull Then
                    cMsg.AppendFormat(" Reminder Date:  " & Format(TMSCHTable.Get("SchDate").Value, "MMM dd, yyyy"))
                End If

                cMsg.AppendLine()

                If Not TTRTable.Get("MVDate").IsNull Then
                    cMsg.Append("DECAL #: " & DBFOpen.GetStrData(TTRTable, "Decal").ToString.Trim & "   Expires ON: " & _
                                            Format(TTRTable.Get("MVDate").Value, "MMM dd, yyyy"))
                End If

                cMsg.AppendLine()
                cMsg.AppendLine()

                cMsg.AppendFormat(DBFOpen.GetStrData(TMSCHTable, "MaintDesc").ToString.Trim)
                cMsg.AppendLine()
                cMsg.Append("_____________________________________________________________________________")
                cMsg.AppendLine()
                cMsg.AppendLine()

            End If

            ' The sign-off with the client name and formatted phone is added even when the truck
            ' lookup failed.
            cMsg.Append(Sysvar.iClientName.ToString.Trim)
            cMsg.AppendLine()
            cMsg.Append(SysFunc.ReturnPhoneFormat(DBFOpen.ReturnSysValueString("PHONE").ToString))

            ' A blank address skips sending; a failed send shows a setup message.
            If cToAddr.ToString.Trim.Length > 0 Then
                If Not SendEMailNow(cToAddr.ToString, cMsg.ToString) Then
                    MsgBox("Error in Sending E-Mail. Please check your e-mail setup - SMTP Server and From e-mail Address", MsgBoxStyle.Critical, "E-Mail Reminders")
                End If
            End If
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the SMTP settings, builds one message addressed to every ';'-separated recipient, and
    ''' sends it. It returns True only when the settings query and the send both succeed.
    ''' </summary>
    Private Function SendEMailNow(ByVal cTo As String, ByVal cMsg As String) As Boolean

        Cursor.Current = Cursors.WaitCursor

        Dim cEmailS As String = ""
        Dim cEmailU As String = ""
        Dim cEmailP As String = ""
        Dim nPort As Integer = 0
        Dim lAuth As Boolean = False
        Dim lError As Boolean = True
        ' lError starts True so that the settings query runs at least once.
        Dim lCC As Boolean = True
        Dim dsSysv As New DataSet

        Dim cSqlStr As String
        cSqlStr = "SELECT EMAILSERVER, SMTPUSER, SMTPPASS, SMTPPORT, SMTPSSL, CC_REQEMAIL FROM SYSVALUE"

        ' Repeats the settings query until the fill succeeds or the user cancels, showing each
        ' error as it happens.
        While lError
            Try
                Dim Oadp As New VistaDBDataAdapter
                Oadp.SelectCommand = New VistaDBCommand(cSqlStr.ToString, Sysvar.TConn)
                Oadp.Fill(dsSysv, "SYSVALUE")
                lError = False
                Oadp.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Return False
                End If
            End Try
        End While

        Dim nCurRow As Integer

        ' If SYSVALUE has several rows, the values from the last row are the ones used. If it has
        ' none, the defaults declared above remain.
        For nCurRow = 0 To CInt(dsSysv.Tables("SYSVALUE").Rows.Count - 1)

            cEmailS = dsSysv.Tables("SYSVALUE").Rows(nCurRow).Item("EMAILSERVER").ToString.Trim
            cEmailU = dsSysv.Tables("SYSVALUE").Rows(nCurRow).Item("SMTPUSER").ToString.Trim
            cEmailP = dsSysv.Tables("SYSVALUE").Rows(nCurRow).Item("SMTPPASS").ToString.Trim
            nPort = CInt(dsSysv.Tables("SYSVALUE").Rows(nCurRow).Item("SMTPPORT"))
            lAuth = CBool(dsSysv.Tables("SYSVALUE").Rows(nCurRow).Item("SMTPSSL"))
            lCC = CBool(dsSysv.Tables("SYSVALUE").Rows(nCurRow).Item("CC_REQEMAIL"))

        Next

        dsSysv.Dispose()

        ' A stored port of 0 falls back to 25.
        If nPort = 0 Then
            nPort = 25
        End If

        Dim cEFrom As String = ""

        cEFrom = Sysvar.iUserEmail.ToString.Trim

        Dim msg As New System.Net.Mail.MailMessage()
        Dim sndM As New System.Net.Mail.SmtpClient(cEmailS.ToString, 25)
        Dim FromEMail As System.Net.Mail.MailAddress
        Dim cToAddr As String = ""
        Dim lMoreTo As Boolean

        '************* E-Mail TO ********************************

        lMoreTo = False

        With msg
            lMoreTo = True
            ' Splits recipients on ';'. For example, "a@x;b@y" adds "a@x", shortens cTo to "b@y",
            ' then adds "b@y" and stops. Each part is trimmed before it is added.
            While lMoreTo
                If InStr(cTo.ToString, ";", CompareMethod.Text) > 0 Then
                    cToAddr = Mid(cTo.ToString, 1, InStr(cTo.ToString, ";", CompareMethod.Text) - 1)
                    cTo = Mid(cTo.ToString, InStr(cTo.ToString, ";", CompareMethod.Text) + 1)
                    .To.Add(cToAddr.ToString.Trim)
                Else
                    .To.Add(cTo.ToString.Trim)
                    lMoreTo = False
                End If
            End While

            ' The From address is set only when the current user has an e-mail address on file.
            If cEFrom.ToString.Trim.Length > 0 Then
                FromEMail = New System.Net.Mail.MailAddress(cEFrom.ToString)
                .From = FromEMail
            End If

            .Subject = "Vehicle Reminder (Service and non Service)"
            .Body = cMsg.ToString.Trim

        End With

        Try
            With sndM
                ' The port, SSL and credentials are applied only when both the SMTP user and the
                ' password are non-empty.
                If cEmailP.ToString.Trim.Length > 0 And cEmailU.ToString.Trim.Length > 0 Then
                    If nPort > 0 Then
                        .Port = nPort
                    End If

                    If lAuth Then
                        .EnableSsl = True
                    End If

                    .Credentials = New System.Net.NetworkCredential(cEmailU.ToString.Trim, cEmailP.ToString.Trim)

                End If

                .Send(msg)
            End With

        Catch ex As Exception
            ' Any send failure is swallowed here and reported only through the return value.
            lError = True
        End Try

        msg.Dispose()
        sndM.Dispose()

        GC.Collect()
        Application.DoEvents()

        Return Not lError
    End Function

    Private Sub BtnEmailOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEmailOne.Click
        If DbGRem.Bookmark < 0 Then
            Exit Sub
        End If

        BReset(False)

        If MsgBox("E-Mail Highlighted Reminder to Customer?", vbYesNo, "E-mail Highlighted Reminder to Customer") = vbYes Then

            ' Sending needs an outgoing server name; without one the buttons are re-enabled and
            ' nothing is attempted.
            If DBFOpen.ReturnSysValueString("EMAILSERVER").ToString.Trim.Length = 0 Then
                MsgBox("No outgoing server name - Please enter your outgoing server name in System Defaults Screen", MsgBoxStyle.Critical, "Missing Outgoing Server Name")
                BReset(True)
                Exit Sub
            End If

            Dim cCustId As String
            Dim cToAddr As String = ""
            Dim cMCompany As String = ""

            ' Column 1 holds CUST_ID. It is padded to width 20 for the same exact-match lookup the
            ' validators use.
            cCustId = DbGRem(DbGRem.Bookmark, 1).ToString.Trim
            If cCustId.ToString.Length > 0 Then
                'Lookup Customer file to get email addresses
                cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
                Dim dsCust As New DataSet
                Dim cSqlStr As String
                Dim cCSCust As String

                cCSCust = "CUST_ID, COMPANY, EMAIL, EMAIL2, EMAIL3"

                cSqlStr = "SELECT " & cCSCust.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString)

                Try
                    Dim Oadp As New VistaDBDataAdapter
                    Oadp.SelectCommand = New VistaDBCommand(cSqlStr.ToString, Sysvar.TConn)
                    Oadp.Fill(dsCust, "CUSTOMER")
                    Oadp.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                    ' After a failed query, an empty CUSTOMER table is added so the loop below
                    ' runs zero times instead of failing on a missing table.
                    If Not dsCust.Tables.Contains("CUSTOMER") Then dsCust.Tables.Add("CUSTOMER")
                End Try

                Dim nCurRow As Integer

                For nCurRow = 0 To CInt(dsCust.Tables("CUSTOMER").Rows.Count - 1)

                    cMCompany = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("COMPANY").ToString.Trim

                    ' Only values longer than three characters count as addresses. The addresses
                    ' are joined with ';', which is the separator SendEMailNow splits on.
                    If dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("EMAIL").ToString.Trim.Length > 3 Then
                        cToAddr = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("EMAIL").ToString.Trim
                    End If

                    If dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("EMAIL2").ToString.Trim.Length > 3 Then
                        cToAddr = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("EMAIL").ToString.Trim
                        If cToAddr.ToString.Trim.Length > 3 Then
                            cToAddr = cToAddr & ";" & dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("EMAIL2").ToString.Trim
                        Else
                            cToAddr = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("EMAIL2").ToString.Trim
                        End If
                    End If

                    If dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("EMAIL3").ToString.Trim.Length > 3 Then
                        If cToAddr.ToString.Trim.Length > 3 Then
                            cToAddr = cToAddr & ";" & dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("EMAIL3").ToString.Trim
                        Else
                            cToAddr = dsCust.Tables("CUSTOMER").Rows(nCurRow).Item("EMAIL3").ToString.Trim
                        End If
                    End If

                Next

                dsCust.Dispose()

                ' The tables are opened only when an address exists, passed to CreateEmailStrAll,
                ' and then closed and disposed here.
                If cToAddr.ToString.Trim.Length > 3 Then

                    Dim cDralevoSched As IVistaDBTable = DBFOpen.OpenOneFile("MAINTSCH")
                    Dim cTTRTable As IVistaDBTable = DBFOpen.OpenOneFile("TRUCK")

                    Dim nMaintId As Long

                    nMaintId = CLng(Val(DbGRem(DbGRem.Bookmark, 6).ToString))

                    CreateEmailStrAll(cToAddr.ToString, nMaintId, cMCompany.ToString, cDralevoSched, cTTRTable)

                    cTTRTable.Close()
                    cTTRTable.Dispose()
                    cDralevoSched.Close()
                    cDralevoSched.Dispose()

                    MsgBox("E-Mail Sent", vbInformation, "E-Mail Reminder")

                End If
            End If
        End If

        BReset(True)
    End Sub

    Private Sub BtnEMailAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMailAll.Click
        Dim nMaxRows As Integer
        Dim nCurRow As Integer

        If DbGRem.Bookmark < 0 Then
            Exit Sub
        End If


        ' Sends a reminder for every row in the grid. The two tables are opened once and shared by
        ' every CreateEmailStrAll call in the loop.
        If MsgBox("E-Mail Highlighted Reminder to Customer?", vbYesNo, "E-mail Highlighted Reminder to Customer") = vbYes Then

            If DBFOpen.ReturnSysValueString("EMAILSERVER").ToString.Trim.Length = 0 Then
                MsgBox("No outgoing server name - Please enter your outgoing server name in System Defaults Screen", MsgBoxStyle.Critical, "Missing Outgoing Server Name")
                BReset(True)
                Exit Sub
            End If

            ' Splits(0).Rows.Count gives the number of grid rows. The loop runs from 0 to that
            ' count minus 1, reading each customer and MAINTID by row index.
            nMaxRows = DbGRem.Splits(0).Rows.Count
            nCurRow = 0
            nMaxRows = nMaxRows - 1

            Dim cDralevoSched As IVistaDBTable = DBFOpen.OpenOneFile("MAINTSCH")
            Dim cTTRTable As IVistaDBTable = DBFOpen.OpenOneFile("TRUCK")
            Dim cCustId As String
            Dim cToAddr As String
            Dim nMaintId As Long
            Dim nRecSent As Integer = 0
            Dim cMCompany As String

            For nCurRow = 0 To nMaxRows
                ' nRecSent counts rows examined, not messages sent. Every send except one made on
                ' the first row is preceded by... rather, followed by a 1500 ms pause.
                nRecSent += 1
                cToAddr = ""
                cMCompany = ""
                cCustId = DbGRem(nCurRow, 1).ToString.Trim
                If cCustId.ToString.Length > 0 Then
                    'Lookup Customer file to get email addresses
                    cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
                    Dim dsCust As New DataSet
                    Dim cSqlStr As String
                    Dim cCSCust As String

                    cCSCust = "CUST_ID, COMPANY, EMAIL, EMAIL2, EMAIL3"

                    cSqlStr = "SELECT " & cCSCust.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString)

                    Try
                        Dim Oadp As New VistaDBDataAdapter
                        Oadp.SelectCommand = New VistaDBCommand(cSqlStr.ToString, Sysvar.TConn)
                        Oadp.Fill(dsCust, "CUSTOMER")
                        Oadp.Dispose()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                        ' As in BtnEmailOne, an empty table stands in after a failed query so the
                        ' address loop is skipped for that row.
                        If Not dsCust.Tables.Contains("CUSTOMER") Then dsCust.Tables.Add("CUSTOMER")
                    End Try

                    Dim nLCurRow As Integer

                    For nLCurRow = 0 To CInt(dsCust.Tables("CUSTOMER").Rows.Count - 1)

                        cMCompany = dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("COMPANY").ToString.Trim

                        If dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("EMAIL").ToString.Trim.Length > 3 Then
                            cToAddr = dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("EMAIL").ToString.Trim
                        End If

                        If dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("EMAIL2").ToString.Trim.Length > 3 Then
                            cToAddr = dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("EMAIL").ToString.Trim
                            If cToAddr.ToString.Trim.Length > 3 Then
                                cToAddr = cToAddr & ";" & dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("EMAIL2").ToString.Trim
                            Else
                                cToAddr = dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("EMAIL2").ToString.Trim
                            End If
                        End If

                        If dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("EMAIL3").ToString.Trim.Length > 3 Then
                            If cToAddr.ToString.Trim.Length > 3 Then
                                cToAddr = cToAddr & ";" & dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("EMAIL3").ToString.Trim
                            Else
                                cToAddr = dsCust.Tables("CUSTOMER").Rows(nLCurRow).Item("EMAIL3").ToString.Trim
                            End If
                        End If

                    Next

                    dsCust.Dispose()

                    ' Rows whose customer has no usable address are skipped without a message.
                    If cToAddr.ToString.Trim.Length > 3 Then
                        nMaintId = CLng(Val(DbGRem(nCurRow, 6).ToString))
                        CreateEmailStrAll(cToAddr.ToString, nMaintId, cMCompany.ToString, cDralevoSched, cTTRTable)
                        If nRecSent > 1 Then
                            System.Threading.Thread.Sleep(1500)
                        End If
                    End If
                End If
            Next

            cTTRTable.Close()
            cTTRTable.Dispose()
            cDralevoSched.Close()
            cDralevoSched.Dispose()

            ' After the loop both tables are closed and the completion message is shown.
            MsgBox("E-Mail Sent", vbInformation, "E-Mail Reminder")

            BReset(True)

        End If

    End Sub

    Public Sub New(ByVal lD As Boolean)
        InitializeComponent()
        ' lD sets lDisp, which controls whether the load-time search reports an empty result.
        lDisp = lD

    End Sub

    Private Sub DbGRem_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGRem.FormatText
        ' Fills column 7 with a 1-based row number: row 0 displays "1" and row 4 displays "5".
        If e.ColIndex = 7 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
