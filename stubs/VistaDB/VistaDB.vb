' Stand-in for VistaDB, the embedded database: hands the work on to SQLite (Mono.Data.Sqlite).
Namespace VistaDB.DDA
    Public Interface IVistaDBTable
    End Interface
    Public Interface IVistaDBDatabase
    End Interface
End Namespace
Namespace VistaDB.Provider
    Public Class VistaDBConnection
    End Class
    Public Class VistaDBCommand
    End Class
End Namespace
Namespace VistaDB.Diagnostic
    Public Class VistaDBException
        Inherits Exception
    End Class
End Namespace
