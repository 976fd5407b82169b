' Typed data set of the SCHED table that the Schedule screen binds (skeleton, being filled in).
Public Class DataSched
    Inherits DataSet
End Class

Namespace DataSchedTableAdapters
    Public Class SCHEDTableAdapter
        Inherits System.ComponentModel.Component
    End Class
End Namespace
