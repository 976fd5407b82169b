' Stand-ins for the ComponentOne scheduler.
Namespace C1.C1Schedule
    Public Class Appointment
    End Class
    Public Class CancelAppointmentEventArgs
        Inherits System.ComponentModel.CancelEventArgs
    End Class
End Namespace
Namespace C1.Win.C1Schedule
    Public Class C1Schedule
        Inherits UserControl
        Public Event BeforeAppointmentCreate As EventHandler(Of C1.C1Schedule.CancelAppointmentEventArgs)
        Public Event BeforeAppointmentShow As EventHandler(Of C1.C1Schedule.CancelAppointmentEventArgs)
    End Class
    Public Class C1Calendar
        Inherits MonthCalendar
    End Class
End Namespace
