' Stand-ins for the ComponentOne scheduler (C1.C1Schedule, C1.Win.C1Schedule). C1Schedule is a UserControl listing the
' appointments of the days in view (a ListView); its appointments are the rows of the DataTable
' that DataStorage.AppointmentStorage is bound to, read and written through the column mappings.
' C1Calendar is a MonthCalendar that moves the schedule to the picked date.

Namespace C1.C1Schedule

    ''' <summary>One appointment: a row of the bound table, or a free-standing item when unbound.</summary>
    Public Class Appointment
        Private ReadOnly storage As C1.Win.C1Schedule.AppointmentStorage
        Friend Row As DataRow
        Private ReadOnly ownId As Guid = Guid.NewGuid()
        Private ReadOnly local As New Dictionary(Of String, Object)
        Private editing As Boolean

        Public Property Tag As Object
        Public Property ReminderSet As Boolean

        Friend Sub New(ByVal st As C1.Win.C1Schedule.AppointmentStorage, ByVal r As DataRow)
            storage = st
            Row = r
        End Sub

        ' Reads the mapped column of the row, or the value kept here when the field is not mapped.
        Private Function GetField(ByVal field As String, ByVal map As C1.Win.C1Schedule.MappingInfo) As Object
            If Row IsNot Nothing AndAlso map.IsMappedIn(Row.Table) AndAlso Row.RowState <> DataRowState.Deleted Then
                Try
                    Return Row(map.MappingName)
                Catch ex As Exception
                    ' A row taken out of its table has no values left.
                    Return Nothing
                End Try
            End If
            If local.ContainsKey(field) Then
                Return local(field)
            End If
            Return Nothing
        End Function

        Private Sub SetField(ByVal field As String, ByVal map As C1.Win.C1Schedule.MappingInfo, ByVal value As Object)
            If Row IsNot Nothing AndAlso map.IsMappedIn(Row.Table) Then
                Row(map.MappingName) = If(value, DBNull.Value)
            Else
                local(field) = value
            End If
        End Sub

        Private Function GetText(ByVal field As String, ByVal map As C1.Win.C1Schedule.MappingInfo) As String
            Dim v As Object = GetField(field, map)
            If v Is Nothing OrElse IsDBNull(v) Then
                Return ""
            End If
            Return v.ToString
        End Function

        Private Function GetDate(ByVal field As String, ByVal map As C1.Win.C1Schedule.MappingInfo) As Date
            Dim v As Object = GetField(field, map)
            If v Is Nothing OrElse IsDBNull(v) Then
                Return Date.MinValue
            End If
            Return CDate(v)
        End Function

        Public Property Subject As String
            Get
                Return GetText("Subject", storage.Mappings.Subject)
            End Get
            Set(ByVal value As String)
                SetField("Subject", storage.Mappings.Subject, value)
            End Set
        End Property

        Public Property Body As String
            Get
                Return GetText("Body", storage.Mappings.Body)
            End Get
            Set(ByVal value As String)
                SetField("Body", storage.Mappings.Body, value)
            End Set
        End Property

        Public Property Location As String
            Get
                Return GetText("Location", storage.Mappings.Location)
            End Get
            Set(ByVal value As String)
                SetField("Location", storage.Mappings.Location, value)
            End Set
        End Property

        Public Property Start As Date
            Get
                Return GetDate("Start", storage.Mappings.Start)
            End Get
            Set(ByVal value As Date)
                SetField("Start", storage.Mappings.Start, value)
            End Set
        End Property

        Public Property [End] As Date
            Get
                Return GetDate("End", storage.Mappings.End)
            End Get
            Set(ByVal value As Date)
                SetField("End", storage.Mappings.End, value)
            End Set
        End Property

        ''' <summary>The id: the value of the id-mapped column, else an id of its own.</summary>
        Public ReadOnly Property Id As Object
            Get
                Dim v As Object = GetField("Id", storage.Mappings.IdMapping)
                If v Is Nothing OrElse IsDBNull(v) Then
                    Return ownId
                End If
                Return v
            End Get
        End Property

        ''' <summary>The key values of the appointment; the first is its id.</summary>
        Public ReadOnly Property Key As Object()
            Get
                Return New Object() {Id}
            End Get
        End Property

        Public Sub BeginEdit()
            If Row IsNot Nothing AndAlso Row.RowState <> DataRowState.Deleted Then
                Row.BeginEdit()
            End If
            editing = True
        End Sub

        Public Sub EndEdit()
            If Row IsNot Nothing AndAlso editing AndAlso Row.RowState <> DataRowState.Deleted Then
                Row.EndEdit()
            End If
            editing = False
            storage.OnChanged()
        End Sub

        ''' <summary>Removes the appointment: its row is deleted from the bound table.</summary>
        Public Sub Delete()
            If Row IsNot Nothing Then
                If editing Then
                    Row.CancelEdit()
                    editing = False
                End If
                If Row.RowState <> DataRowState.Deleted AndAlso Row.RowState <> DataRowState.Detached Then
                    Row.Delete()
                End If
            End If
            storage.Appointments.Forget(Me)
            storage.OnChanged()
        End Sub
    End Class

    Public Class CancelAppointmentEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Private ReadOnly appt As Appointment

        Public Sub New(ByVal a As Appointment)
            appt = a
        End Sub

        Public ReadOnly Property Appointment As Appointment
            Get
                Return appt
            End Get
        End Property
    End Class

    Namespace Printing
        Public Enum PrintContextType
            DateRange
            Appointment
        End Enum

        ''' <summary>A print style as the designer lists it (name, description, source file).</summary>
        Public Class PrintStyle
            Public Property Description As String = ""
            Public Property PreviewImage As Image
            Public Property StyleName As String = ""
            Public Property StyleSource As String = ""
            Public Property Context As PrintContextType = PrintContextType.DateRange
        End Class
    End Namespace

End Namespace

Namespace C1.Win.C1Schedule

    Public Enum ScheduleViewEnum
        DayView
        WorkWeekView
        WeekView
        MonthView
        TimeLineView
    End Enum

    Namespace UI
        Public Enum VisualStyle
            Custom
            System
            Office2007Blue
            Office2007Black
            Office2007Silver
            Office2010Blue
            Office2010Black
            Office2010Silver
        End Enum
    End Namespace

    Public Class CalendarInfo
        Public Property StartDayTime As TimeSpan = TimeSpan.FromHours(8)
        Public Property EndDayTime As TimeSpan = TimeSpan.FromHours(17)
        Public Property TimeScale As TimeSpan = TimeSpan.FromMinutes(30)
        Public Property WeekStart As DayOfWeek = DayOfWeek.Sunday
        Public ReadOnly Property WorkDays As New List(Of DayOfWeek)
    End Class

    Public Class ScheduleSettings
        Public Property FirstVisibleTime As TimeSpan
    End Class

    Public Class PrintInfo
        Public ReadOnly Property PrintStyles As New List(Of C1.C1Schedule.Printing.PrintStyle)
    End Class

    ''' <summary>The name of the data source column that an appointment field is kept in.</summary>
    Public Class MappingInfo
        Public Property MappingName As String = ""

        Friend Function IsMappedIn(ByVal t As DataTable) As Boolean
            Return t IsNot Nothing AndAlso MappingName IsNot Nothing AndAlso MappingName.Length > 0 AndAlso t.Columns.Contains(MappingName)
        End Function
    End Class

    Public Class AppointmentMappings
        Public ReadOnly Property Subject As New MappingInfo
        Public ReadOnly Property Body As New MappingInfo
        Public ReadOnly Property Location As New MappingInfo
        Public ReadOnly Property Start As New MappingInfo
        Public ReadOnly Property [End] As New MappingInfo
        Public ReadOnly Property IdMapping As New MappingInfo
    End Class

    ''' <summary>A storage bound to a data source (DataSet + DataMember, DataTable, DataView or BindingSource).</summary>
    Public Class BaseStorage
        Implements System.ComponentModel.ISupportInitialize

        Public Property DataSource As Object
        Public Property DataMember As String = ""

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Friend Function BoundTable() As DataTable
            Dim src As Object = DataSource
            Dim member As String = DataMember
            If TypeOf src Is BindingSource Then
                Dim bs As BindingSource = DirectCast(src, BindingSource)
                If member Is Nothing OrElse member.Length = 0 Then
                    member = bs.DataMember
                End If
                src = bs.DataSource
            End If
            If TypeOf src Is DataSet Then
                Dim ds As DataSet = DirectCast(src, DataSet)
                If member IsNot Nothing AndAlso ds.Tables.Contains(member) Then
                    Return ds.Tables(member)
                End If
                If ds.Tables.Count > 0 Then
                    Return ds.Tables(0)
                End If
            ElseIf TypeOf src Is DataTable Then
                Return DirectCast(src, DataTable)
            ElseIf TypeOf src Is DataView Then
                Return DirectCast(src, DataView).Table
            End If
            Return Nothing
        End Function
    End Class

    ''' <summary>The appointments of the storage, one per row of the bound table.</summary>
    Public Class AppointmentCollection
        Implements IEnumerable(Of C1.C1Schedule.Appointment)

        Private ReadOnly storage As AppointmentStorage
        Private ReadOnly byRow As New Dictionary(Of DataRow, C1.C1Schedule.Appointment)
        Private ReadOnly unbound As New List(Of C1.C1Schedule.Appointment)

        Friend Sub New(ByVal st As AppointmentStorage)
            storage = st
        End Sub

        ''' <summary>Adds an appointment from start lasting duration: a new row of the bound table.</summary>
        Public Function Add(ByVal start As Date, ByVal duration As TimeSpan) As C1.C1Schedule.Appointment
            Dim t As DataTable = storage.BoundTable()
            Dim a As C1.C1Schedule.Appointment
            If t IsNot Nothing Then
                Dim r As DataRow = t.NewRow()
                If storage.Mappings.IdMapping.IsMappedIn(t) Then
                    Dim col As DataColumn = t.Columns(storage.Mappings.IdMapping.MappingName)
                    If col.DataType Is GetType(Guid) Then
                        r(col) = Guid.NewGuid()
                    Else
                        r(col) = Guid.NewGuid().ToString()
                    End If
                End If
                a = New C1.C1Schedule.Appointment(storage, r)
                a.Start = start
                a.End = start.Add(duration)
                byRow(r) = a
                t.Rows.Add(r)
            Else
                a = New C1.C1Schedule.Appointment(storage, Nothing)
                a.Start = start
                a.End = start.Add(duration)
                unbound.Add(a)
            End If
            storage.OnChanged()
            Return a
        End Function

        Friend Sub Forget(ByVal a As C1.C1Schedule.Appointment)
            unbound.Remove(a)
            If a.Row IsNot Nothing Then
                byRow.Remove(a.Row)
            End If
        End Sub

        Private Function Items() As List(Of C1.C1Schedule.Appointment)
            Dim list As New List(Of C1.C1Schedule.Appointment)
            Dim t As DataTable = storage.BoundTable()
            If t IsNot Nothing Then
                ' Rows dropped from the table (Clear before a new Fill) lose their appointment.
                For Each gone As DataRow In New List(Of DataRow)(byRow.Keys)
                    If gone.Table IsNot t OrElse gone.RowState = DataRowState.Detached OrElse gone.RowState = DataRowState.Deleted Then
                        byRow.Remove(gone)
                    End If
                Next
                For Each r As DataRow In t.Rows
                    If r.RowState <> DataRowState.Deleted Then
                        Dim a As C1.C1Schedule.Appointment = Nothing
                        If Not byRow.TryGetValue(r, a) Then
                            a = New C1.C1Schedule.Appointment(storage, r)
                            byRow(r) = a
                        End If
                        list.Add(a)
                    End If
                Next
            End If
            list.AddRange(unbound)
            Return list
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Items().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As C1.C1Schedule.Appointment
            Get
                Return Items()(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of C1.C1Schedule.Appointment) Implements IEnumerable(Of C1.C1Schedule.Appointment).GetEnumerator
            Return Items().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class AppointmentStorage
        Inherits BaseStorage

        Public ReadOnly Property Mappings As New AppointmentMappings
        Public ReadOnly Property Appointments As AppointmentCollection

        Friend Event Changed As EventHandler

        Public Sub New()
            Appointments = New AppointmentCollection(Me)
        End Sub

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class DataStorage
        Public ReadOnly Property AppointmentStorage As New AppointmentStorage
        Public ReadOnly Property CategoryStorage As New BaseStorage
        Public ReadOnly Property ContactStorage As New BaseStorage
        Public ReadOnly Property LabelStorage As New BaseStorage
        Public ReadOnly Property OwnerStorage As New BaseStorage
        Public ReadOnly Property ResourceStorage As New BaseStorage
        Public ReadOnly Property StatusStorage As New BaseStorage
    End Class

    ''' <summary>
    ''' The schedule: a list of the days in view with their appointments. Double-clicking an
    ''' appointment raises BeforeAppointmentShow; double-clicking a free time (or the New button)
    ''' raises BeforeAppointmentCreate at that time.
    ''' </summary>
    Public Class C1Schedule
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event BeforeAppointmentCreate As System.ComponentModel.CancelEventHandler
        Public Event BeforeAppointmentShow As EventHandler(Of C1.C1Schedule.CancelAppointmentEventArgs)
        Friend Event DateChanged As EventHandler

        Public ReadOnly Property CalendarInfo As New CalendarInfo
        Public ReadOnly Property DataStorage As New DataStorage
        Public ReadOnly Property Settings As New ScheduleSettings
        Public ReadOnly Property PrintInfo As New PrintInfo
        Public Property GroupPageSize As Integer = 1

        Private viewDate As Date = Date.Today
        Private slotTime As TimeSpan = TimeSpan.Zero
        Private viewKind As ScheduleViewEnum = ScheduleViewEnum.DayView
        ''' <summary>
        ''' The days in view are shown as rows of this list, one row per free time slot or
        ''' appointment, which is different from C1Schedule: it draws a graphical grid of the days
        ''' with the appointments placed on it.
        ''' </summary>
        Private ReadOnly list As New ListView
        Private ReadOnly header As New Label
        Private ReadOnly btnNew As New Button
        Private hookedTable As DataTable
        Private rebuildPending As Boolean

        Public Sub New()
            list.View = View.Details
            list.FullRowSelect = True
            list.HideSelection = False
            list.MultiSelect = False
            list.Dock = DockStyle.Fill
            list.Columns.Add("Start", 150)
            list.Columns.Add("End", 150)
            list.Columns.Add("Subject", 120)
            list.Columns.Add("Location", 100)
            list.Columns.Add("Description", 300)
            Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 28}
            btnNew.Text = "New Appointment"
            btnNew.AutoSize = True
            btnNew.Dock = DockStyle.Right
            header.Dock = DockStyle.Fill
            header.TextAlign = ContentAlignment.MiddleLeft
            top.Controls.Add(header)
            top.Controls.Add(btnNew)
            Controls.Add(list)
            Controls.Add(top)
            AddHandler list.DoubleClick, AddressOf List_DoubleClick
            AddHandler list.SelectedIndexChanged, AddressOf List_SelectedIndexChanged
            AddHandler btnNew.Click, AddressOf BtnNew_Click
            AddHandler DataStorage.AppointmentStorage.Changed, AddressOf Storage_Changed
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Rebuild()
        End Sub

        Public Property ViewType As ScheduleViewEnum
            Get
                Return viewKind
            End Get
            Set(ByVal value As ScheduleViewEnum)
                viewKind = value
                Rebuild()
            End Set
        End Property

        ''' <summary>The day in view, with the time of the time slot last picked in it.</summary>
        Public ReadOnly Property CurrentDate As Date
            Get
                Return viewDate.Date.Add(slotTime)
            End Get
        End Property

        Public Sub GoToDate(ByVal d As Date)
            viewDate = d.Date
            slotTime = If(d.TimeOfDay > TimeSpan.Zero, d.TimeOfDay, CalendarInfo.StartDayTime)
            Rebuild()
            RaiseEvent DateChanged(Me, EventArgs.Empty)
        End Sub

        Public Overrides Sub Refresh()
            Rebuild()
            MyBase.Refresh()
        End Sub

        ''' <summary>Raises BeforeAppointmentCreate at CurrentDate, as the New button does; if no
        ''' handler cancels it, adds an appointment of one time scale there.</summary>
        Public Sub CreateAppointment()
            Dim e As New System.ComponentModel.CancelEventArgs()
            RaiseEvent BeforeAppointmentCreate(Me, e)
            ' When no handler cancels, this stub adds an appointment of one time scale right away
            ' and opens no dialog. C1Schedule instead opens its own appointment form for the new
            ' appointment.
            If Not e.Cancel Then
                DataStorage.AppointmentStorage.Appointments.Add(CurrentDate, CalendarInfo.TimeScale)
            End If
            Rebuild()
        End Sub

        ''' <summary>Raises BeforeAppointmentShow for the appointment, as a double-click on it does.</summary>
        Public Sub ShowAppointment(ByVal appt As C1.C1Schedule.Appointment)
            ' This stub only raises the event: it never reads Cancel and opens no form. C1Schedule
            ' shows its appointment form unless a handler cancels.
            RaiseEvent BeforeAppointmentShow(Me, New C1.C1Schedule.CancelAppointmentEventArgs(appt))
            Rebuild()
        End Sub

        ''' <summary>The appointments shown in the current view, in order of start.</summary>
        Public Function VisibleAppointments() As List(Of C1.C1Schedule.Appointment)
            Dim days As List(Of Date) = ViewDays()
            Dim result As New List(Of C1.C1Schedule.Appointment)
            For Each a As C1.C1Schedule.Appointment In DataStorage.AppointmentStorage.Appointments
                If days.Contains(a.Start.Date) Then
                    result.Add(a)
                End If
            Next
            result.Sort(Function(x, y) Date.Compare(x.Start, y.Start))
            Return result
        End Function

        ' The days that the view type shows around the current date.
        Private Function ViewDays() As List(Of Date)
            Dim days As New List(Of Date)
            Dim d As Date = viewDate.Date
            Select Case viewKind
                Case ScheduleViewEnum.DayView
                    days.Add(d)
                Case ScheduleViewEnum.MonthView
                    Dim first As New Date(d.Year, d.Month, 1)
                    For i As Integer = 0 To Date.DaysInMonth(d.Year, d.Month) - 1
                        days.Add(first.AddDays(i))
                    Next
                Case Else
                    Dim first As Date = d.AddDays(-((7 + d.DayOfWeek - CalendarInfo.WeekStart) Mod 7))
                    For i As Integer = 0 To 6
                        Dim day As Date = first.AddDays(i)
                        If viewKind <> ScheduleViewEnum.WorkWeekView OrElse CalendarInfo.WorkDays.Count = 0 OrElse CalendarInfo.WorkDays.Contains(day.DayOfWeek) Then
                            days.Add(day)
                        End If
                    Next
            End Select
            Return days
        End Function

        Private Sub HookTable()
            Dim t As DataTable = DataStorage.AppointmentStorage.BoundTable()
            If t Is hookedTable Then
                Return
            End If
            If hookedTable IsNot Nothing Then
                RemoveHandler hookedTable.RowChanged, AddressOf Table_Changed
                RemoveHandler hookedTable.RowDeleted, AddressOf Table_Changed
                RemoveHandler hookedTable.TableCleared, AddressOf Table_Cleared
            End If
            hookedTable = t
            If t IsNot Nothing Then
                AddHandler t.RowChanged, AddressOf Table_Changed
                AddHandler t.RowDeleted, AddressOf Table_Changed
                AddHandler t.TableCleared, AddressOf Table_Cleared
            End If
        End Sub

        Private Sub Table_Changed(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
            Storage_Changed(sender, e)
        End Sub

        Private Sub Table_Cleared(ByVal sender As Object, ByVal e As DataTableClearEventArgs)
            Storage_Changed(sender, e)
        End Sub

        ' Data changes are shown once the current work is done (a Fill changes many rows).
        Private Sub Storage_Changed(ByVal sender As Object, ByVal e As EventArgs)
            If rebuildPending OrElse Not IsHandleCreated Then
                Return
            End If
            rebuildPending = True
            BeginInvoke(New MethodInvoker(AddressOf Rebuild))
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Rebuild()
        End Sub

        Private Sub Rebuild()
            rebuildPending = False
            HookTable()
            Dim days As List(Of Date) = ViewDays()
            Dim appts As List(Of C1.C1Schedule.Appointment) = VisibleAppointments()
            Dim scale As TimeSpan = If(CalendarInfo.TimeScale > TimeSpan.Zero, CalendarInfo.TimeScale, TimeSpan.FromMinutes(30))
            header.Text = "  " & viewKind.ToString & ":  " & Format(days(0), "dddd, MMMM d, yyyy") & If(days.Count > 1, "  -  " & Format(days(days.Count - 1), "dddd, MMMM d, yyyy"), "")

            list.BeginUpdate()
            list.Items.Clear()
            For Each day As Date In days
                Dim ofDay As List(Of C1.C1Schedule.Appointment) = appts.FindAll(Function(a) a.Start.Date = day)
                If viewKind = ScheduleViewEnum.DayView Then
                    ' A free time slot row for every slot of the working day in which nothing starts.
                    Dim t As TimeSpan = CalendarInfo.StartDayTime
                    Dim slotsAndAppts As New List(Of KeyValuePair(Of Date, Object))
                    While t < CalendarInfo.EndDayTime
                        Dim slotStart As Date = day.Add(t)
                        Dim slotEnd As Date = slotStart.Add(scale)
                        If Not ofDay.Exists(Function(a) a.Start >= slotStart AndAlso a.Start < slotEnd) Then
                            slotsAndAppts.Add(New KeyValuePair(Of Date, Object)(slotStart, slotStart))
                        End If
                        t = t.Add(scale)
                    End While
                    For Each a As C1.C1Schedule.Appointment In ofDay
                        slotsAndAppts.Add(New KeyValuePair(Of Date, Object)(a.Start, a))
                    Next
                    slotsAndAppts.Sort(Function(x, y) Date.Compare(x.Key, y.Key))
                    For Each kv As KeyValuePair(Of Date, Object) In slotsAndAppts
                        If TypeOf kv.Value Is C1.C1Schedule.Appointment Then
                            AddAppointmentItem(DirectCast(kv.Value, C1.C1Schedule.Appointment))
                        Else
                            AddSlotItem(kv.Key, Format(kv.Key, "hh:mm tt"))
                        End If
                    Next
                Else
                    AddSlotItem(day.Add(CalendarInfo.StartDayTime), Format(day, "ddd MMM dd, yyyy"))
                    For Each a As C1.C1Schedule.Appointment In ofDay
                        AddAppointmentItem(a)
                    Next
                End If
            Next
            list.EndUpdate()
        End Sub

        Private Sub AddSlotItem(ByVal slot As Date, ByVal text As String)
            Dim it As New ListViewItem(text)
            it.Tag = slot
            it.ForeColor = SystemColors.GrayText
            list.Items.Add(it)
        End Sub

        Private Sub AddAppointmentItem(ByVal a As C1.C1Schedule.Appointment)
            Dim it As New ListViewItem(Format(a.Start, "ddd MMM dd, yyyy hh:mm tt"))
            it.SubItems.Add(Format(a.End, "ddd MMM dd, yyyy hh:mm tt"))
            it.SubItems.Add(a.Subject)
            it.SubItems.Add(a.Location)
            it.SubItems.Add(a.Body)
            it.Tag = a
            list.Items.Add(it)
        End Sub

        Private Sub List_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            If list.SelectedItems.Count = 0 Then
                Return
            End If
            Dim tag As Object = list.SelectedItems(0).Tag
            If TypeOf tag Is Date Then
                viewDate = CDate(tag).Date
                slotTime = CDate(tag).TimeOfDay
            ElseIf TypeOf tag Is C1.C1Schedule.Appointment Then
                viewDate = DirectCast(tag, C1.C1Schedule.Appointment).Start.Date
            End If
        End Sub

        Private Sub List_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            If list.SelectedItems.Count = 0 Then
                CreateAppointment()
                Return
            End If
            Dim tag As Object = list.SelectedItems(0).Tag
            If TypeOf tag Is C1.C1Schedule.Appointment Then
                ShowAppointment(DirectCast(tag, C1.C1Schedule.Appointment))
            Else
                CreateAppointment()
            End If
        End Sub

        Private Sub BtnNew_Click(ByVal sender As Object, ByVal e As EventArgs)
            CreateAppointment()
        End Sub
    End Class

    ''' <summary>A month calendar that takes the schedule to the date picked in it.</summary>
    Public Class C1Calendar
        Inherits MonthCalendar
        Implements System.ComponentModel.ISupportInitialize

        Private sched As C1Schedule

        Public Property AutoSizeElement As C1.Framework.AutoSizeElement = C1.Framework.AutoSizeElement.None
        ''' <summary>
        ''' In this stub the value is only stored and the calendar still draws as a plain
        ''' MonthCalendar, unlike C1Calendar, which paints itself in the chosen visual style.
        ''' </summary>
        Public Property VisualStyle As UI.VisualStyle = UI.VisualStyle.Office2007Blue

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>The number of months shown, one above the other.</summary>
        Public Shadows Property CalendarDimensions As Integer
            Get
                Return MyBase.CalendarDimensions.Width * MyBase.CalendarDimensions.Height
            End Get
            Set(ByVal value As Integer)
                MyBase.CalendarDimensions = New Size(1, Math.Max(1, value))
            End Set
        End Property

        Public Property Schedule As C1Schedule
            Get
                Return sched
            End Get
            Set(ByVal value As C1Schedule)
                If sched IsNot Nothing Then
                    RemoveHandler sched.DateChanged, AddressOf Schedule_DateChanged
                End If
                sched = value
                If sched IsNot Nothing Then
                    AddHandler sched.DateChanged, AddressOf Schedule_DateChanged
                End If
            End Set
        End Property

        Private Sub Schedule_DateChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim d As Date = sched.CurrentDate.Date
            If SelectionStart.Date <> d Then
                SetDate(d)
            End If
        End Sub

        Protected Overrides Sub OnDateSelected(ByVal drevent As DateRangeEventArgs)
            MyBase.OnDateSelected(drevent)
            If sched IsNot Nothing AndAlso sched.CurrentDate.Date <> drevent.Start.Date Then
                sched.GoToDate(drevent.Start.Date)
            End If
        End Sub
    End Class

End Namespace
