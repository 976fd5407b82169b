' Shows one employee's labour-hours rows from EMPHOURS, dated on or after a chosen start date, in
' a grid, and lets the user add, edit and delete them. Load opens a direct table handle on
' EMPHOURS and calls OpenDatabases, which fills a fresh DataSet for the grid and loads the current
' row into the edit fields through LoadEmpHoursRec. Grid events copy the EHID from grid column 6
' into nEHID, and LoadEmpHoursRec looks that EHID up in the table handle. Save writes through the
' table handle and then refills the grid, because the grid's DataSet is a separate copy. The
' lNewRec flag must be set before LoadEmpHoursRec or BtnSave_Click runs, because it chooses blank
' defaults and an insert over an edit.
Option Compare Text
Option Explicit On

Imports System.ComponentModel
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports C1.Win.FlexReport
Public Class EmpNH
#Region "Variables"

    ''' <summary>
    ''' Employee ID passed to the form; Load and LoadEmpHoursRec pad it to a width of 20 for the SQL
    ''' filter and STAFF lookups, and it is trimmed wherever it is shown.
    ''' </summary>
    Private cEmpId As String
    ''' <summary>
    ''' EHID of the record shown in the edit fields, read from grid column 6; it is set to 0 when
    ''' the grid has no current row.
    ''' </summary>
    Private nEHID As Long
    ''' <summary>
    ''' True from Add until Save or Cancel; it makes LoadEmpHoursRec fill in defaults and makes Save
    ''' insert rather than update.
    ''' </summary>
    Private lNewRec As Boolean
    ''' <summary>
    ''' When True, Save refuses to write and reports an employee ID error; every handler in this
    ''' form resets it to False.
    ''' </summary>
    Private lAdderr As Boolean

    Private dsEmpHours As DataSet
    ''' <summary>
    ''' Staff HOURRATE read once in Load and used as the default rate for new records.
    ''' </summary>
    Private nHRate As Double
    ''' <summary>
    ''' Set by MouseUp only when the click lands in the grid's data area, so a double-click on
    ''' headers or borders does not start an edit.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Set when a grid column is moved or resized, so that closing asks whether to save the layout.
    ''' </summary>
    Private lColChg As Boolean
    ''' <summary>
    ''' Direct handle on EMPHOURS, opened in Load and closed on FormClosing, used for Find, Insert,
    ''' Put, Post and Unlock.
    ''' </summary>
    Private THOURSTable As IVistaDBTable

#End Region
    ''' <summary>
    ''' Only stores the ID; Load trims and pads it before first use.
    ''' </summary>
    Sub New(ByVal cEmp As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cEmpId = cEmp.ToString 'Employee Identification
    End Sub
#Region "Public Methods"

    ''' <summary>
    ''' Rebuilds the DataSet on every call, so rows written through THOURSTable or deleted elsewhere
    ''' show in the grid, then loads whichever row is current.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lDb As Boolean, cSQLCommand As String
        lDb = True

        ' An empty start date falls back to 120 days before today, the same default Load sets.
        If C1DFromHourDate.ValueIsDbNull Then C1DFromHourDate.Value = DateAdd(DateInterval.Day, -120, Now.Date)
        Dim dFDate As Date = CDate(C1DFromHourDate.Value)
        cSQLCommand = "SELECT * FROM EMPHOURS Where HOURDATE >= '" & SysFunc.RetDBFromDateFormatTime(dFDate.Date) & "'"

        ' lDb is cleared only after Fill and SetDataBinding succeed, so a failure shows the error
        ' and the query runs again unless the user cancels.
        While lDb
            Try

                ' Rows are ordered by EHID within the employee; the employee filter is appended to
                ' the date condition built above.
                Using dCnTrans As New VistaDBDataAdapter, dCmd As New VistaDBCommand(cSQLCommand.ToString & " AND EMPID = " & SysFunc.PrepareStr(cEmpId.ToString) & " ORDER BY EMPID, EHID", SysVar.TConn)
                dCnTrans.SelectCommand = dCmd

                dsEmpHours = New DataSet

                dCnTrans.Fill(dsEmpHours, "EMPHOURS")
                DbGEmpHours.SetDataBinding(dsEmpHours, "EMPHOURS", True)
                lDb = False

                End Using

                ' A negative Bookmark means the grid has no rows, and the edit fields are left as
                ' they were.
                If DbGEmpHours.Bookmark >= 0 Then
                    ' Column 6 holds the EHID; Val makes a blank cell read as 0 rather than raise
                    ' an error.
                    nEHID = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6)))
                    LoadEmpHoursRec()
                End If
            Catch ex As Exception
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "Technicians Hours Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then lDb = False
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Fills the edit fields from one of three sources: defaults for a new record, the stored row
    ''' found by nEHID, or zeros and today's date when no row matches. The employee name label is
    ''' refreshed on every call.
    ''' </summary>
    Private Sub LoadEmpHoursRec()
        ' Re-pads the ID to 20, the same width Load uses, before the STAFF name lookup.
        cEmpId = SysFunc.FillInSpace(cEmpId.ToString, 20)
        LblEmpName.Text = DBFOpen.ReturnNameOrDecription("STAFF", "ID", cEmpId.ToString, "LASTNAME", "FIRSTNAME").ToString.Trim

        If lNewRec Then
            C1NHours.Value = 0
            ' New records start with the staff hourly rate read in Load.
            C1NRate.Value = nHRate
            C1NTotal.Value = 0
            C1NInvoice.Value = 0
            TxtEmpId.Text = cEmpId.ToString.Trim
            C1DHourDate.Value = Now.Date
            TxtServiceDesc.Text = " "
            TxtEmpId.Focus()
        Else
            ' The search key is "EHID:" followed by the number on index EMPHOURS_EHID; when
            ' nothing is found, for example after nEHID was reset to 0 for an empty grid, the else
            ' branch clears the fields.
            If THOURSTable.Find("EHID:" & nEHID, "EMPHOURS_EHID", False, False) Then
                TxtServiceDesc.Text = DBFOpen.GetStrData(THOURSTable, "ServiceDesc").ToString.Trim
                C1NHours.Value = DBFOpen.GetDoubleData(THOURSTable, "Hours")
                C1NRate.Value = DBFOpen.GetDoubleData(THOURSTable, "RATE")
                C1NTotal.Value = DBFOpen.GetDoubleData(THOURSTable, "Total")
                C1NInvoice.Value = DBFOpen.GetInt64Data(THOURSTable, "Invoice")
                TxtEmpId.Text = DBFOpen.GetStrData(THOURSTable, "EmpId").ToString.Trim
                ' A null HourDate shows as an empty date box instead of being converted.
                If THOURSTable.Get("HourDate").IsNull = True Then
                    C1DHourDate.ValueIsDbNull = True
                Else
                    C1DHourDate.Value = THOURSTable.Get("HourDate").Value
                End If
            Else
                C1NHours.Value = 0
                C1NRate.Value = 0
                C1NTotal.Value = 0
                C1NInvoice.Value = 0
                TxtServiceDesc.Clear()
                C1DHourDate.Value = Now.Date
                TxtEmpId.Clear()
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' True puts the form in edit mode: the grid, the start date and the navigation buttons are
    ''' disabled so nEHID cannot change during an edit, and only Save and Cancel are shown.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        BtnExit.Enabled = Not lSet
        DbGEmpHours.Enabled = Not lSet
        C1DFromHourDate.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet

        TxtServiceDesc.Enabled = lSet
        C1NHours.Enabled = lSet
        C1NInvoice.Enabled = lSet
        C1NRate.Enabled = lSet
        C1NTotal.Enabled = lSet
        ' The employee ID box stays disabled in both modes; Save writes back whatever the box
        ' holds.
        TxtEmpId.Enabled = False
        C1DHourDate.Enabled = lSet
    End Sub

    ''' <summary>
    ''' Offers to save a changed grid layout, then releases the DataSet and the table handle opened
    ''' in Load.
    ''' </summary>
    Private Sub EmpNH_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo,
          "Save Changes To Grid Layout") = MsgBoxResult.Yes Then

                DbGEmpHours.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "EMPNH.TXT")
                SysFunc.SaveGridLayOut("EMPNH")

            End If
        End If

        dsEmpHours.Dispose()
        nEHID = 0
        lNewRec = False
        lAdderr = False
        lDClick = False
        lColChg = False
        THOURSTable.Close()
        THOURSTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter acts as Tab between the edit fields; inside the grid, Enter is left for the grid's own
    ''' KeyDown, which starts an edit.
    ''' </summary>
    Private Sub EmpNH_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGEmpHours.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub EmpNH_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The table must be open before OpenDatabases runs below, because OpenDatabases calls
        ' LoadEmpHoursRec, which searches this table.
        THOURSTable = DBFOpen.OpenOneFile("EMPHOURS")

        '***** SETUP TOOLTIPS *****
        ToolTip.SetToolTip(C1NHours, "Number of hours.")
        ToolTip.SetToolTip(BtnAdd, "Add New Technicians Labour Hours Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Technicians Labour Hours Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Technicians Labour Hours Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Technicians Labour Hours Screen")
        ToolTip.SetToolTip(TxtServiceDesc, "Enter Labour Service Description")
        ToolTip.SetToolTip(TxtEmpId, "Enter Employee (Technicians) ID. Press F5 or Double Click to Browse Employee Table")
        ToolTip.SetToolTip(C1NRate, "Enter Hourly Rate")
        ToolTip.SetToolTip(C1NInvoice, "Enter Invoice Number - If hours to apply against a Invoice")
        ToolTip.SetToolTip(C1DHourDate, "Enter Service Date")
        ToolTip.SetToolTip(C1NTotal, "Total Calculated by Hours x Per Hour Rate.")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Technicians Labour Hours Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        nEHID = 0
        lDClick = False
        cEmpId = cEmpId.ToString.Trim
        cEmpId = SysFunc.FillInSpace(cEmpId.ToString, 20)
        ' The rate is read with the padded ID, the same form LoadEmpHoursRec uses.
        nHRate = DBFOpen.ReturnDoubleFromStringSch("STAFF", "ID", cEmpId.ToString, "HOURRATE")
        lAdderr = False
        lNewRec = False
        BtnSet(False)
        lColChg = False

        ' A saved layout is applied before the grid is bound.
        If SysFunc.ExistGridLayout("EMPNH") Then
            DbGEmpHours.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "EMPNH.txt")
        End If

        ' Sets the default 120-day window before the first query runs.
        C1DFromHourDate.Value = DateAdd(DateInterval.Day, -120, Now.Date)
        OpenDatabases()

        C1SpellCheck.SetActiveSpellChecking(TxtServiceDesc, True)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default 'SET CURSOR TO "Default Cursor"
    End Sub

    ''' <summary>
    ''' Adding needs write access to INVOICE_MAINTENANCE; lNewRec is set before LoadEmpHoursRec so
    ''' the fields are blanked rather than loaded.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        '***** CHECK IF USER HAS WRITE ACCESS *****
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
            BtnSet(True)
            lNewRec = True
            lAdderr = False
            LoadEmpHoursRec()
            C1NHours.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the stored values of nEHID, throwing away the typed changes; after a cancelled add
    ''' this shows the row that was selected before.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        lNewRec = False
        lAdderr = False
        LoadEmpHoursRec()
        BtnSet(False)
    End Sub

    ''' <summary>
    ''' Deletes the row whose EHID is in grid column 6, refills the grid, and loads whichever row is
    ''' current afterwards, or clears the fields when none is left.
    ''' </summary>
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        Dim nDelId As Long

        lNewRec = False

        If DbGEmpHours.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
                If MsgBox("Delete Technicians Labour Hours Record Selected?", MsgBoxStyle.YesNo,
                          "Delete Technicians Labour Hours Record") = MsgBoxResult.Yes Then

                    nDelId = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6).ToString))
                    DBFOpen.DeleteInt64RecordFromTable("EMPHOURS", "EHID", nDelId)

                    OpenDatabases()

                    If DbGEmpHours.Bookmark < 0 Then
                        nEHID = 0
                        LoadEmpHoursRec()
                    Else
                        nEHID = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6)))
                        LoadEmpHoursRec()
                    End If

                    MsgBox("Technicians Labour Hours Record Deleted!", MsgBoxStyle.Critical, "Delete Technicians Labour Hours Record")
                End If
                ' Runs whether or not the user confirmed, leaving the form in view mode.
                BtnSet(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The fields are reloaded from the table before editing starts, so the edit begins from stored
    ''' values rather than from whatever the fields held.
    ''' </summary>
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If DbGEmpHours.Bookmark >= 0 Then
            nEHID = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6).ToString))
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
                lNewRec = False
                lAdderr = False
                LoadEmpHoursRec()
                BtnSet(True)
                C1NHours.Focus()
            End If
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown as a dialog, which fires
        ' FormClosing and its cleanup.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' A new record gets the next EHID and an inserted row; an edit first finds and locks the
    ''' existing row. All fields are then written, posted and unlocked, the grid is refilled, and
    ''' the saved row is selected again.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim nRecId As Long
        Dim lNew As Boolean

        If lAdderr Then
            MsgBox("Error in Employee ID (Technician).", MsgBoxStyle.Critical, "Validate Employee ID")
            Exit Sub
        End If

        ' For an edit, the saved ID is the one already shown.
        nRecId = nEHID
        If lNewRec Then
            '***** ADD NEW RECORD *****
            '***** GET NEXT ID NUMBER *****
            nRecId = SysFunc.ReturnNextInt64Id("EMPHOURS", "EHID")
            THOURSTable.Insert()
            THOURSTable.PutInt64("EHId", nRecId)
            ' Rows added from this form always carry DetId 0.
            THOURSTable.PutInt64("DetId", 0)
            nEHID = nRecId
        Else
            '***** EDIT *****
            If THOURSTable.Find("EHID:" & nEHID, "EMPHOURS_EHID", False, False) = False Then
                MsgBox("Technicians Labour Hours Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Technicians Labour Hours Record")
                Exit Sub
            End If

            If Not DBFOpen.LockRecord(THOURSTable, "Technicians Labour Hours Record") Then
                MsgBox("Technicians Labour Hours record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Technicians Labour Hours Record")
                Exit Sub
            End If
        End If
        '***** SAVE CHANGES *****
        THOURSTable.PutInt64("Invoice", CLng(C1NInvoice.Value))
        THOURSTable.PutString("EmpId", TxtEmpId.Text.ToString.Trim)
        THOURSTable.PutString("ServiceDesc", TxtServiceDesc.Text.ToString.Trim)
        THOURSTable.PutDouble("Rate", CDbl(C1NRate.Value))
        THOURSTable.PutDouble("Hours", CDbl(C1NHours.Value))
        THOURSTable.PutDouble("Total", CDbl(C1NTotal.Value))
        ' An empty date is saved as today.
        If Not C1DHourDate.ValueIsDbNull Then
            THOURSTable.PutDateTime("HourDate", CDate(C1DHourDate.Value))
        Else
            THOURSTable.PutDateTime("HourDate", Now.Date)
        End If

        THOURSTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        THOURSTable.PutDateTime("ChgDate", Now)
        THOURSTable.Post()
        ' Releases the row lock on the posted row.
        THOURSTable.Unlock(THOURSTable.CurrentRow.RowId)

        ' lNewRec is cleared before OpenDatabases, because OpenDatabases calls LoadEmpHoursRec,
        ' which would otherwise blank the fields instead of showing the saved row; lNew keeps the
        ' value so focus can go to Add after a new record.
        lNew = lNewRec
        lNewRec = False
        '*****  DISABLE BUTTONS AND ENABLE GRID SO USER CAN COMPARE CHANGES *****
        BtnSet(False)

        OpenDatabases()
        ' Moves the grid to the saved EHID so the saved record stays selected after the refill.
        HighlightRec(nRecId)

        lNewRec = lNew
        If lNewRec Then
            lNewRec = False
            BtnAdd.Focus()
        End If
        lNewRec = False
    End Sub

    ''' <summary>
    ''' Filtering can change or remove the current row, so the edit fields follow the new current
    ''' row, or are cleared when none is left.
    ''' </summary>
    Private Sub DbGEmpHours_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGEmpHours.AfterFilter
        If DbGEmpHours.Bookmark < 0 Then
            nEHID = 0
            LoadEmpHoursRec()
        Else
            nEHID = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6)))
            LoadEmpHoursRec()
        End If
    End Sub

    ''' <summary>
    ''' Sorting moves rows, so the fields are reloaded from whatever row is current afterwards.
    ''' </summary>
    Private Sub DbGEmpHours_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGEmpHours.AfterSort
        If DbGEmpHours.Bookmark < 0 Then
            nEHID = 0
            LoadEmpHoursRec()
        Else
            nEHID = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6)))
            LoadEmpHoursRec()
        End If
    End Sub

    ''' <summary>
    ''' Marks the layout as changed so closing offers to save it.
    ''' </summary>
    Private Sub DbGEmpHours_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGEmpHours.ColMove
        lColChg = True
    End Sub

    Private Sub DbGEmpHours_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGEmpHours.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' Starts an edit only when the MouseUp just before it was in the data area; the flag is reset
    ''' on every double-click.
    ''' </summary>
    Private Sub DbGEmpHours_DoubleClick(sender As Object, e As EventArgs) Handles DbGEmpHours.DoubleClick
        If lDClick Then BtnEdit_Click(sender, e)
        lDClick = False
    End Sub

    ''' <summary>
    ''' Enter on the grid opens the selected row for editing instead of moving to the next row.
    ''' </summary>
    Private Sub DbGEmpHours_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGEmpHours.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGEmpHours_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGEmpHours.MouseUp
        If DbGEmpHours.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads only when the row changes: moving from column 2 to column 3 on row 4 gives LastRow 4
    ''' and Row 4, so nothing is reloaded.
    ''' </summary>
    Private Sub DbGEmpHours_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGEmpHours.RowColChange
        Dim nLastRow As Integer = e.LastRow
        Dim i As Integer
        Dim nRow As Integer = DbGEmpHours.Row

        If DbGEmpHours.Bookmark < 0 Then
            nEHID = 0
            LoadEmpHoursRec()
            Exit Sub
        End If

        i = nRow
        If i <> nLastRow Then
            nEHID = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6)))
            LoadEmpHoursRec()
        End If
    End Sub

    ''' <summary>
    ''' Scans the grid in a circle, starting at the row after the current one, and stops at the row
    ''' whose column 6 equals nCode. With 5 rows and the current row 3, it checks 4, 0, 1 and 2, and
    ''' ends back on 3 when nothing matches. With no rows, it returns without selecting.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim i As Integer
        Dim nRow As Integer
        Dim nFirst As Integer

        nRow = DbGEmpHours.Splits(0).Rows.Count
        If nRow = 0 Then Exit Sub
        nFirst = DbGEmpHours.Row

        '***** FIND NEXT ROW *****
        i = (nFirst + 1) Mod nRow

        While i <> nFirst
            ' Val makes a blank EHID cell compare as 0.
            If CLng(Val(DbGEmpHours(i, 6))) = nCode Then
                Exit While
            End If
            i = (i + 1) Mod nRow
        End While

        DbGEmpHours.Row = i
    End Sub

    ''' <summary>
    ''' Rounds to cents: 1.25 hours at 33.33 gives 41.6625, shown as 41.66.
    ''' </summary>
    Private Sub TotalLine()
        '****** CALCULATE THE LINE TOTAL*****
        C1NTotal.Value = Math.Round(C1NHours.Value * C1NRate.Value, 2)
    End Sub

    Private Sub C1NHours_Validating(sender As Object, e As CancelEventArgs) Handles C1NHours.Validating
        TotalLine()
    End Sub

    Private Sub C1NRate_Validating(sender As Object, e As CancelEventArgs) Handles C1NRate.Validating
        TotalLine()
    End Sub

    ''' <summary>
    ''' Leaving the total field also recomputes it, so a typed total is replaced by hours times
    ''' rate.
    ''' </summary>
    Private Sub C1NTotal_Validating(sender As Object, e As CancelEventArgs) Handles C1NTotal.Validating
        TotalLine()
    End Sub

    ''' <summary>
    ''' 0 means the hours are not tied to an invoice; any other number must exist in INVOICE, or it
    ''' is reset to 0 after a message. e.Cancel is never set, so focus still moves on.
    ''' </summary>
    Private Sub C1NInvoice_Validating(sender As Object, e As CancelEventArgs) Handles C1NInvoice.Validating
        Dim nInvoice As Long

        nInvoice = CLng(C1NInvoice.Value)

        If C1NInvoice.Value = 0 Then
            Exit Sub
        End If

        If DBFOpen.CheckIfRecordExistsInt64("INVOICE", "INVOICE", nInvoice) = True Then
            Exit Sub
        Else
            MsgBox("Invoice Does not Exist. Please Enter a Valid Invoice Number", MsgBoxStyle.Critical, "Invoice Number Validation")
            C1NInvoice.Value = 0
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Any change to the start date refills the grid with the new date range.
    ''' </summary>
    Private Sub C1DFromHourDate_Validating(sender As Object, e As CancelEventArgs) Handles C1DFromHourDate.Validating
        OpenDatabases()
    End Sub

    ''' <summary>
    ''' Column 8 shows a 1-based row number: the row with index 0 shows "1".
    ''' </summary>
    Private Sub DbGEmpHours_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGEmpHours.FormatText
        If e.ColIndex = 8 Then
            e.Value = (e.Row + 1).ToString
        End If
    End Sub
End Class
