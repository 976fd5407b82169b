' Shows the rows of the SCHED table as appointments in a C1Schedule control, with table columns
' mapped to appointment fields when the form loads. Creating or opening an appointment is routed
' to an SDetail dialog that gets the customer and unit passed to the constructor. New appointments
' are saved through the table adapter's Update, while edits and deletions of existing ones are
' written as SQL on SysVar.TConn and followed by a refill and refresh. Menu items switch the view
' type or jump to today.
Option Compare Text

Imports VistaDB
Imports Vistadb.Provider
Imports VistaDB.Engine
Imports System.ComponentModel

Public Class Schedule

''' <summary>
''' Customer id set by the constructor and handed to every SDetail dialog; cleared on closing.
''' </summary>
Private cCustId As String
Private cUnitNo As String

    Private Sub MSMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MSMenu.ItemClicked
    ' Names are trimmed and upper-cased before matching, so an item named "_DayView" still picks
    ' the day view.
    Select Case e.ClickedItem.Name.ToString.Trim.ToUpper
      Case "FILEEXIT"
        Exit Sub
      Case "_DAYVIEW"
        C1Sch.ViewType = C1.Win.C1Schedule.ScheduleViewEnum.DayView
      Case "_WORKWEEK"
        C1Sch.ViewType = C1.Win.C1Schedule.ScheduleViewEnum.WorkWeekView
      Case "_WEEK"
        C1Sch.ViewType = C1.Win.C1Schedule.ScheduleViewEnum.WeekView
      Case "_MONTH"
        C1Sch.ViewType = C1.Win.C1Schedule.ScheduleViewEnum.MonthView
      Case "_TODAY"
        ' Moves the control to today without changing the current view type.
        C1Sch.GoToDate(Date.Today)
        C1Sch.Refresh()
    End Select

  End Sub

 Private Sub Schedule_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    ' Releases the dataset, adapter and binding source used by this form.
    dSched.Dispose()

    SCHEDTableAdapter.Dispose()
    ApptBindingSource.Dispose()

    cCustId = Nothing
    cUnitNo = Nothing

    GC.Collect()
  End Sub

  Private Sub Schedule_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    ' Builds the connection from the data file path and name, opened in MultiProcessReadWrite
    ' mode, before the table is filled below.
    My.Settings.Item("ConnectionString") = "Data Source=" + SysVar.iDataFilePath.ToString.Trim + SysVar.iDataFileName.ToString.Trim + ";Open Mode=MultiProcessReadWrite"
    ' Subject is mapped to CUST_ID and Location to UNITNO, so the customer id shows as the
    ' subject; APPOINTMENTID becomes the key read in BeforeAppointmentShow.
    C1Sch.DataStorage.AppointmentStorage.Mappings.Body.MappingName = "DESCRIPTION"
    C1Sch.DataStorage.AppointmentStorage.Mappings.End.MappingName = "ENDDATE"
    C1Sch.DataStorage.AppointmentStorage.Mappings.Location.MappingName = "UNITNO"
    C1Sch.DataStorage.AppointmentStorage.Mappings.Start.MappingName = "STARTDATE"
    C1Sch.DataStorage.AppointmentStorage.Mappings.Subject.MappingName = "CUST_ID"
    C1Sch.DataStorage.AppointmentStorage.Mappings.IdMapping.MappingName = "APPOINTMENTID"

    SCHEDTableAdapter.Fill(dSched.SCHED)
    C1Sch.GoToDate(Date.Today)
    C1Sch.Refresh()
  End Sub

  Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
      ' Setting DialogResult on a modally shown form closes it and returns OK to the caller.
      Me.DialogResult = System.Windows.Forms.DialogResult.OK
  End Sub

  Private Sub C1Sch_BeforeAppointmentCreate(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles C1Sch.BeforeAppointmentCreate
    ' display ’Create Appointment’ dialog instead of default C1Schedule Appointment creation UI
    Dim dAppointmentDialog As SDetail
    ' Cancels the built-in creation UI so only the SDetail dialog is shown.
    e.Cancel = True
    ' appointment start and end date
    Dim start As DateTime = C1Sch.CurrentDate
    ' New appointments start at CurrentDate and last 45 minutes, e.g. 9:00 to 9:45.
    Dim [end] As TimeSpan = TimeSpan.FromMinutes(45)
    ' create appointment
    Dim a As C1.C1Schedule.Appointment = C1Sch.DataStorage.AppointmentStorage.Appointments.Add(start, [end])
    ' initalize the dialog and show it to the user
    dAppointmentDialog = New SDetail(C1Sch, a, cCustId.ToString, cUnitNo.ToString)
    If dAppointmentDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
      ' if the user presses ’Cancel’ then the appointment is deleted, otherwise the attributes filled within the dialog are retained by the appointment
      a.Delete()
      Return
    End If
    ' Runs only after OK, writing the row added through the storage mapping back to the table.
    SCHEDTableAdapter.Update(dSched.Tables("SCHED"))
  End Sub

  Private Sub C1Sch_BeforeAppointmentShow(sender As System.Object, e As C1.C1Schedule.CancelAppointmentEventArgs) Handles C1Sch.BeforeAppointmentShow
    ' display the appointment dialog instead of default C1Schedule Appointment UI
    Dim dAppointmentDialog As SDetail
    e.Cancel = True
    Dim primKey As Object = e.Appointment.Key.GetValue(0)
    ' The first key value holds APPOINTMENTID and selects the row to change or delete.
    Dim cKey As String = e.Appointment.Key.GetValue(0).ToString
    dAppointmentDialog = New SDetail(C1Sch, e.Appointment, cCustId.ToString, cUnitNo.ToString)
    ' Simply allow user to cancel out of dialog and retain existing appointment values
    If dAppointmentDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
      ' Option Compare Text makes this match case-insensitive, so a tag of "delete" also deletes.
      If e.Appointment.Tag = "DELETE" Then
        UpdateSchedRec(cKey.ToString, True, e.Appointment)
      Else
        UpdateSchedRec(cKey.ToString, False, e.Appointment)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Rewrites or deletes the row with the given APPOINTMENTID, then refills the table even when the
  ''' SQL fails, whose error is shown in a message box.
  ''' </summary>
  Private Sub UpdateSchedRec(ByVal cKey As String, ByVal lDel As Boolean, ByVal aPpoint As C1.C1Schedule.Appointment)
    Dim cSQL As String

    Cursor.Current = Cursors.WaitCursor

    Try
      Dim adapter As New VistaDBDataAdapter
      Try
      If lDel Then
        ' The command is executed directly on SysVar.TConn; it sits in UpdateCommand so the
        ' Finally block can dispose of it.
        adapter.UpdateCommand = New VistaDBCommand("DELETE SCHED WHERE APPOINTMENTID = " + SysFunc.PrepareStr(cKey.ToString), SysVar.TConn)
        adapter.UpdateCommand.ExecuteNonQuery()
      Else
        cSQL = "UPDATE SCHED SET DESCRIPTION = " + SysFunc.PrepareStr(aPpoint.Body.ToString)
        ' Dates are written with the full month name and a 12-hour clock with AM/PM, using the
        ' invariant culture.
        cSQL = cSQL.ToString + ", ENDDATE = '" + aPpoint.End.ToString("MMMM dd yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture) + "'"
        cSQL = cSQL.ToString + ", UNITNO = " + SysFunc.PrepareStr(aPpoint.Location.ToString)
        ' A start at 15:05 is written as "03:05 PM" after the full month name, day and year.
        cSQL = cSQL.ToString + ", STARTDATE = '" + aPpoint.Start.ToString("MMMM dd yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture) + "'"
        ' Subject fills both CUST_ID and SUBJECT and Location both UNITNO and LOCATION, matching
        ' the mappings set on load.
        cSQL = cSQL.ToString + ", CUST_ID = " + SysFunc.PrepareStr(aPpoint.Subject.ToString)
        cSQL = cSQL.ToString + ", SUBJECT = " + SysFunc.PrepareStr(aPpoint.Subject.ToString)
        cSQL = cSQL.ToString + ", LOCATION = " + SysFunc.PrepareStr(aPpoint.Location.ToString)
        cSQL = cSQL.ToString + " WHERE APPOINTMENTID = " + SysFunc.PrepareStr(cKey.ToString)
        adapter.UpdateCommand = New VistaDBCommand(cSQL.ToString, SysVar.TConn)
        adapter.UpdateCommand.ExecuteNonQuery()
      End If

      Finally
        If adapter.UpdateCommand IsNot Nothing Then adapter.UpdateCommand.Dispose()
        adapter.Dispose()
      End Try

    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Scheduler Database Connection - SQL Error")
    End Try

    ' Clearing before the fill keeps a deleted row from staying in the dataset and the control.
    SCHEDTableAdapter.ClearBeforeFill = True
    SCHEDTableAdapter.Fill(dSched.SCHED)

    C1Sch.Refresh()

    Cursor.Current = Cursors.Default
  End Sub

  Private Sub ApptBindingSource_CurrentChanged(sender As System.Object, e As System.EventArgs) Handles ApptBindingSource.CurrentChanged

  End Sub

  Public Sub New(cCust As String, cUnit As String)

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    cCustId = cCust.ToString
    ' Both arguments must not be Nothing, since ToString is called on them.
    cUnitNo = cUnit.ToString

  End Sub
End Class
