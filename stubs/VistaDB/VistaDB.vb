' Stand-in for VistaDB, the embedded database: hands the work on to SQLite (Mono.Data.Sqlite).
' A .VDB6 data file is an SQLite database file. This file holds the VistaDB namespace (open
' modes, the value interface) and the shared plumbing: file names, the per-process register of
' open files (exclusive opens), record locks, the few SQL rewrites SQLite needs and typed reads.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace VistaDB

    Public Enum VistaDBDatabaseOpenMode
        ExclusiveReadWrite = 0
        ExclusiveReadOnly = 1
        NonexclusiveReadWrite = 2
        NonexclusiveReadOnly = 3
    End Enum

    ' One column value of the current row.
    Public Interface IVistaDBValue
        ReadOnly Property Value As Object
        ReadOnly Property IsNull As Boolean
    End Interface

    Friend Class ColumnValue
        Implements IVistaDBValue
        Private ReadOnly mValue As Object
        Friend Sub New(v As Object)
            mValue = If(v Is Nothing, DBNull.Value, v)
        End Sub
        Public ReadOnly Property Value As Object Implements IVistaDBValue.Value
            Get
                Return mValue
            End Get
        End Property
        Public ReadOnly Property IsNull As Boolean Implements IVistaDBValue.IsNull
            Get
                Return mValue Is DBNull.Value
            End Get
        End Property
    End Class

    Friend Module Bridge
        ' Error numbers the program tests for.
        Friend Const ErrExclusive As Integer = 117
        Friend Const ErrLocked As Integer = 164
        Friend Const ErrGeneral As Integer = 1

        ' ---- file names ----

        ' The program writes Windows paths (backslashes, any case); SQLite opens the real file.
        Friend Function ResolvePath(path As String) As String
            Dim p As String = path.Trim().Replace("\"c, "/"c)
            If File.Exists(p) Then Return System.IO.Path.GetFullPath(p)
            Dim dir As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(p))
            Dim name As String = System.IO.Path.GetFileName(p)
            If Not Directory.Exists(dir) Then dir = ResolveDir(dir)
            If dir IsNot Nothing Then
                For Each f In Directory.GetFiles(dir)
                    If String.Equals(System.IO.Path.GetFileName(f), name, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
            End If
            Return System.IO.Path.GetFullPath(p)
        End Function

        Private Function ResolveDir(dir As String) As String
            Dim parent As String = System.IO.Path.GetDirectoryName(dir)
            If parent Is Nothing Then Return Nothing
            If Not Directory.Exists(parent) Then parent = ResolveDir(parent)
            If parent Is Nothing Then Return Nothing
            Dim name As String = System.IO.Path.GetFileName(dir)
            For Each d In Directory.GetDirectories(parent)
                If String.Equals(System.IO.Path.GetFileName(d), name, StringComparison.OrdinalIgnoreCase) Then Return d
            Next
            Return Nothing
        End Function

        Friend Function OpenSqlite(path As String) As SqliteConnection
            Dim full As String = ResolvePath(path)
            If Not File.Exists(full) Then
                Throw New Diagnostic.VistaDBException(ErrGeneral, "Database file not found: " & path)
            End If
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = full
            Dim c As New SqliteConnection(b.ConnectionString)
            c.Open()
            Return c
        End Function

        ' ---- who holds which file open (per process) ----

        Private ReadOnly OpenFiles As New Dictionary(Of String, List(Of KeyValuePair(Of WeakReference, Boolean)))

        Friend Function FileKey(path As String) As String
            Return ResolvePath(path).ToUpperInvariant()
        End Function

        ' Registers a holder; an exclusive open needs the file free, and nobody joins an exclusive one.
        Friend Sub Acquire(key As String, holder As Object, exclusive As Boolean)
            SyncLock OpenFiles
                Dim l As List(Of KeyValuePair(Of WeakReference, Boolean)) = Nothing
                If Not OpenFiles.TryGetValue(key, l) Then
                    l = New List(Of KeyValuePair(Of WeakReference, Boolean))
                    OpenFiles(key) = l
                End If
                l.RemoveAll(Function(h) Not h.Key.IsAlive)
                If l.Count > 0 AndAlso (exclusive OrElse l.Exists(Function(h) h.Value)) Then
                    Throw New Diagnostic.VistaDBException(ErrExclusive, "Database is already open by another connection; cannot open it in exclusive mode.")
                End If
                l.Add(New KeyValuePair(Of WeakReference, Boolean)(New WeakReference(holder), exclusive))
            End SyncLock
        End Sub

        Friend Sub Release(key As String, holder As Object)
            SyncLock OpenFiles
                Dim l As List(Of KeyValuePair(Of WeakReference, Boolean)) = Nothing
                If OpenFiles.TryGetValue(key, l) Then
                    l.RemoveAll(Function(h) (Not h.Key.IsAlive) OrElse h.Key.Target Is holder)
                End If
            End SyncLock
        End Sub

        ' ---- record locks: file|table|rowid -> the database object that holds it ----

        Private ReadOnly RowLocks As New Dictionary(Of String, Object)

        Friend Sub LockRow(key As String, owner As Object)
            SyncLock RowLocks
                Dim o As Object = Nothing
                If RowLocks.TryGetValue(key, o) AndAlso o IsNot owner Then
                    Throw New Diagnostic.VistaDBException(ErrLocked, "Row is locked by another user.")
                End If
                RowLocks(key) = owner
            End SyncLock
        End Sub

        Friend Sub UnlockRows(prefix As String, owner As Object)
            SyncLock RowLocks
                Dim gone As New List(Of String)
                For Each kv In RowLocks
                    If kv.Value Is owner AndAlso kv.Key.StartsWith(prefix, StringComparison.Ordinal) Then gone.Add(kv.Key)
                Next
                For Each k In gone
                    RowLocks.Remove(k)
                Next
            End SyncLock
        End Sub

        ' ---- SQL: the program's dialect -> SQLite ----

        Private ReadOnly DateLiteral As New Regex(
            "'((?:jan|feb|mar|apr|may|jun|jul|aug|sep|oct|nov|dec)[a-z]*\.?\s+\d{1,2},?\s+\d{4}(?:\s+\d{1,2}:\d{2}(?::\d{2})?(?:\s*[ap]m)?)?)'",
            RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Private ReadOnly DateText As New Regex(
            "^\s*(?<m>[a-z]{3})[a-z]*\.?\s+(?<d>\d{1,2}),?\s+(?<y>\d{4})(?:\s+(?<h>\d{1,2}):(?<n>\d{2})(?::(?<s>\d{2}))?(?:\s*(?<t>[ap])m)?)?\s*$",
            RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Private ReadOnly DeleteNoFrom As New Regex("^\s*DELETE\s+(?!FROM\b)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Private ReadOnly NumberIntoWord As New Regex("('[^']*')|(?<![\w.@#$])\d+(?:\.\d*)?(?=[a-z_])(?!x[0-9a-f]|e[-+]?\d)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Private ReadOnly Months As String() = {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"}

        ' Dates are stored as SQLite text 'yyyy-MM-dd HH:mm:ss'; the program writes them as
        ' 'January 05, 2024' or 'January 05 2024 11:59:59 PM'. DELETE may come without FROM. A number
        ' ends at the first letter, as in T-SQL ("= 1001ORDER BY"), outside quoted text, hex and exponents.
        Friend Function Translate(sql As String) As String
            ' VistaDB accepts these forms itself, but SQLite does not, so the SQL is rewritten
            ' first. For example, "DELETE Parts WHERE ID = 1001ORDER BY x" becomes "DELETE FROM
            ' Parts WHERE ID = 1001 ORDER BY x". A number inside quotes, or in a form like 0x1F or
            ' 1e5, is left as it is.
            If sql Is Nothing Then Return sql
            sql = DateLiteral.Replace(sql, Function(m) "'" & CStr(ParamValue(m.Groups(1).Value)) & "'")
            sql = DeleteNoFrom.Replace(sql, "DELETE FROM ")
            sql = NumberIntoWord.Replace(sql, Function(m) If(m.Groups(1).Success, m.Value, m.Value & " "))
            Return sql
        End Function

        ' A parameter or key value as SQLite should see it (date text -> sortable date text).
        Friend Function ParamValue(v As Object) As Object
            ' VistaDB keeps DateTime values itself, while this stub stores them as text that sorts
            ' in date order. For example, 'Jan 5, 2024 12:30 PM' becomes '2024-01-05 12:30:00',
            ' because a PM hour of 12 stays 12 and only an AM hour of 12 becomes 0. An impossible
            ' date such as 'Feb 30, 2024' makes DateTime throw, and the original string is
            ' returned unchanged.
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is String Then
                Dim m As Match = DateText.Match(CStr(v))
                If m.Success Then
                    Dim mon As Integer = Array.IndexOf(Months, m.Groups("m").Value.ToUpperInvariant()) + 1
                    If mon > 0 Then
                        Dim h As Integer = If(m.Groups("h").Success, CInt(m.Groups("h").Value), 0)
                        If m.Groups("t").Success Then
                            If m.Groups("t").Value.ToUpperInvariant() = "P" AndAlso h < 12 Then h += 12
                            If m.Groups("t").Value.ToUpperInvariant() = "A" AndAlso h = 12 Then h = 0
                        End If
                        Try
                            Dim d As New DateTime(CInt(m.Groups("y").Value), mon, CInt(m.Groups("d").Value), h,
                                                  If(m.Groups("n").Success, CInt(m.Groups("n").Value), 0),
                                                  If(m.Groups("s").Success, CInt(m.Groups("s").Value), 0))
                            Return d.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
                        Catch ex As ArgumentOutOfRangeException
                        End Try
                    End If
                End If
            End If
            Return v
        End Function

        Friend Function Quote(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        ' A column value typed as declared (REAL comes back Double, like FLOAT); unreadable -> null.
        Friend Function ReadValue(r As IDataRecord, i As Integer) As Object
            Dim v As Object
            Try
                v = r.GetValue(i)
            Catch ex As Exception
                Return DBNull.Value
            End Try
            ' SQLite here can hand REAL columns back as Single, and they are widened to Double.
            ' Any read error gives DBNull instead of an exception, which differs from a normal
            ' data reader.
            If TypeOf v Is Single Then Return CDbl(CSng(v))
            Return v
        End Function

        Friend Function FieldType(r As IDataRecord, i As Integer) As Type
            Dim t As Type = r.GetFieldType(i)
            If t Is GetType(Single) Then Return GetType(Double)
            Return t
        End Function

        Friend Function Wrap(ex As Exception) As Exception
            If TypeOf ex Is Diagnostic.VistaDBException Then Return ex
            If TypeOf ex Is SqliteException Then Return New Diagnostic.VistaDBException(ErrGeneral, ex.Message, ex)
            Return ex
        End Function
    End Module

End Namespace

Namespace VistaDB.Diagnostic
    Public Class VistaDBException
        Inherits Exception

        Private ReadOnly mErrorId As Integer

        Public Sub New(errorId As Integer, message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
            mErrorId = errorId
        End Sub

        Public ReadOnly Property ErrorId As Integer
            Get
                Return mErrorId
            End Get
        End Property
    End Class
End Namespace
