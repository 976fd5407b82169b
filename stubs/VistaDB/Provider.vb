' Stand-in for VistaDB's ADO.NET provider (VistaDB.Provider): connection, connection string
' builder, command with parameters, data adapter, data reader and transaction, each handing the
' work on to Mono.Data.Sqlite. SQL passes through VistaDB.Bridge.Translate on its way.
Imports System.Data.Common
Imports Mono.Data.Sqlite
Imports VistaDB

Namespace VistaDB.Provider

    Public Class VistaDBConnectionStringBuilder
        Inherits DbConnectionStringBuilder

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Private Function GetText(key As String, def As String) As String
            Dim v As Object = Nothing
            If TryGetValue(key, v) Then Return CStr(v)
            Return def
        End Function

        Public Property DataSource As String
            Get
                Return GetText("Data Source", "")
            End Get
            Set(value As String)
                Me("Data Source") = value
            End Set
        End Property

        Public Property OpenMode As VistaDBDatabaseOpenMode
            Get
                Return CType([Enum].Parse(GetType(VistaDBDatabaseOpenMode), GetText("Open Mode", "NonexclusiveReadWrite"), True), VistaDBDatabaseOpenMode)
            End Get
            Set(value As VistaDBDatabaseOpenMode)
                Me("Open Mode") = value.ToString()
            End Set
        End Property

        Public Property Pooling As Boolean
            Get
                Return CBool(GetText("Pooling", "False"))
            End Get
            Set(value As Boolean)
                Me("Pooling") = value
            End Set
        End Property

        Public Property MinPoolSize As Integer
            Get
                Return CInt(GetText("Min Pool Size", "0"))
            End Get
            Set(value As Integer)
                Me("Min Pool Size") = value
            End Set
        End Property

        Public Property MaxPoolSize As Integer
            Get
                Return CInt(GetText("Max Pool Size", "100"))
            End Get
            Set(value As Integer)
                Me("Max Pool Size") = value
            End Set
        End Property
    End Class

    ' Every open mode reads and writes (the program writes through its read-only connection);
    ' exclusive modes keep every other connection and DDA database of this process off the file.
    Public Class VistaDBConnection
        Inherits DbConnection

        Private mConnectionString As String = ""
        Private mInner As SqliteConnection
        Private mKey As String

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            mConnectionString = connectionString
        End Sub

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                Return mInner
            End Get
        End Property

        Public Overrides Property ConnectionString As String
            Get
                Return mConnectionString
            End Get
            Set(value As String)
                mConnectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return New VistaDBConnectionStringBuilder(mConnectionString).DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "SQLite " & SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(mInner Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides Sub Open()
            If mInner IsNot Nothing Then Return
            Dim b As New VistaDBConnectionStringBuilder(mConnectionString)
            Dim key As String = FileKey(b.DataSource)
            Dim mode As VistaDBDatabaseOpenMode = b.OpenMode
            Acquire(key, Me, mode = VistaDBDatabaseOpenMode.ExclusiveReadWrite OrElse mode = VistaDBDatabaseOpenMode.ExclusiveReadOnly)
            Try
                mInner = OpenSqlite(b.DataSource)
            Catch ex As Exception
                Release(key, Me)
                Throw Wrap(ex)
            End Try
            mKey = key
        End Sub

        Public Overrides Sub Close()
            If mInner Is Nothing Then Return
            mInner.Close()
            mInner.Dispose()
            mInner = Nothing
            Release(mKey, Me)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ' No pools are kept: each connection holds its own SQLite handle until Close.
        Public Shared Sub ClearAllPools()
        End Sub

        Public Shadows Function BeginTransaction() As VistaDBTransaction
            Return CType(BeginDbTransaction(IsolationLevel.Unspecified), VistaDBTransaction)
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If mInner Is Nothing Then Throw New InvalidOperationException("Connection is not open.")
            ' The requested isolationLevel is ignored in this stub, and SQLite's transaction
            ' starts at its own default level, which VistaDBTransaction.IsolationLevel then
            ' reports. Under the ADO.NET contract, BeginTransaction(IsolationLevel) starts the
            ' transaction at the level asked for.
            Return New VistaDBTransaction(Me, mInner.BeginTransaction())
        End Function

        Public Shadows Function CreateCommand() As VistaDBCommand
            Return New VistaDBCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function
    End Class

    Public Class VistaDBTransaction
        Inherits DbTransaction

        Private ReadOnly mConnection As VistaDBConnection
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(conn As VistaDBConnection, tx As SqliteTransaction)
            mConnection = conn
            Inner = tx
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return mConnection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    Public Class VistaDBParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean = True
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public Class VistaDBParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly mList As New List(Of DbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As VistaDBParameter
            Dim p As New VistaDBParameter(parameterName, value)
            mList.Add(p)
            Return p
        End Function

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return mList
            End Get
        End Property

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Function Add(value As Object) As Integer
            mList.Add(CType(value, DbParameter))
            Return mList.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            mList.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return mList.Contains(TryCast(value, DbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(mList, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mList.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return mList.IndexOf(TryCast(value, DbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Dim n As String = parameterName.TrimStart("@"c, ":"c, "$"c)
            Return mList.FindIndex(Function(p) String.Equals(p.ParameterName.TrimStart("@"c, ":"c, "$"c), n, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            mList.Insert(index, CType(value, DbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            mList.Remove(TryCast(value, DbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            mList.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return mList(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return mList(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            mList(index) = value
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            mList(IndexOf(parameterName)) = value
        End Sub
    End Class

    Public Class VistaDBCommand
        Inherits DbCommand

        Private mConnection As VistaDBConnection
        Private mTransaction As VistaDBTransaction
        Private ReadOnly mParameters As New VistaDBParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(commandText As String, connection As VistaDBConnection)
            Me.CommandText = commandText
            mConnection = connection
        End Sub

        Public Sub New(commandText As String, connection As VistaDBConnection, transaction As VistaDBTransaction)
            Me.New(commandText, connection)
            mTransaction = transaction
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        Public Shadows Property Connection As VistaDBConnection
            Get
                Return mConnection
            End Get
            Set(value As VistaDBConnection)
                mConnection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mConnection
            End Get
            Set(value As DbConnection)
                mConnection = CType(value, VistaDBConnection)
            End Set
        End Property

        Public Shadows Property Transaction As VistaDBTransaction
            Get
                Return mTransaction
            End Get
            Set(value As VistaDBTransaction)
                mTransaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return mTransaction
            End Get
            Set(value As DbTransaction)
                mTransaction = CType(value, VistaDBTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As VistaDBParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        Public Shadows Function CreateParameter() As VistaDBParameter
            Return New VistaDBParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function

        ' The SQLite command that does the work: translated text, parameters by name.
        Private Function Build() As SqliteCommand
            If mConnection Is Nothing OrElse mConnection.Inner Is Nothing Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            Dim c As SqliteCommand = mConnection.Inner.CreateCommand()
            c.CommandText = Translate(CommandText)
            c.CommandTimeout = CommandTimeout
            For Each p As DbParameter In mParameters
                Dim name As String = p.ParameterName
                If Not (name.StartsWith("@") OrElse name.StartsWith(":") OrElse name.StartsWith("$")) Then name = "@" & name
                ' Only the name and value reach SQLite. DbType, Size and Direction are ignored in
                ' this stub, so an Output or ReturnValue parameter is never written back after the
                ' command runs, as ADO.NET providers do for those directions.
                c.Parameters.Add(New SqliteParameter(name, ParamValue(p.Value)))
            Next
            If mTransaction IsNot Nothing Then c.Transaction = mTransaction.Inner
            Return c
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Using c = Build()
                    Return c.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Try
                Using r = ExecuteReader()
                    If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
                    Return Nothing
                End Using
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
        End Function

        Public Shadows Function ExecuteReader() As VistaDBDataReader
            Return CType(ExecuteDbDataReader(CommandBehavior.Default), VistaDBDataReader)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As VistaDBDataReader
            Return CType(ExecuteDbDataReader(behavior), VistaDBDataReader)
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Try
                Dim c = Build()
                ' This stub strips KeyInfo from the behavior before SQLite sees it. The reader
                ' therefore does not return the primary key information that ADO.NET asks for
                ' under that flag.
                Return New VistaDBDataReader(c.ExecuteReader(behavior And Not CommandBehavior.KeyInfo), c)
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
        End Function

        ''' <summary>
        ''' Cancel does nothing in this stub, so a command already running is not stopped. The
        ''' ADO.NET contract has Cancel try to abort the executing command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub
    End Class

    ' Reads through the SQLite reader; values typed as the columns are declared (REAL as Double).
    Public Class VistaDBDataReader
        Inherits DbDataReader

        Private ReadOnly mInner As SqliteDataReader
        Private ReadOnly mCommand As SqliteCommand

        Friend Sub New(inner As SqliteDataReader, command As SqliteCommand)
            mInner = inner
            mCommand = command
        End Sub

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return ReadValue(mInner, ordinal)
        End Function

        Public Overrides Function GetValues(values As Object()) As Integer
            Dim n As Integer = Math.Min(values.Length, mInner.FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return Bridge.FieldType(mInner, ordinal)
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Dim t As DataTable = mInner.GetSchemaTable()
            If t IsNot Nothing AndAlso t.Columns.Contains("DataType") Then
                For Each row As DataRow In t.Rows
                    If row("DataType") Is GetType(Single) Then row("DataType") = GetType(Double)
                Next
            End If
            Return t
        End Function

        Public Overrides Sub Close()
            ' With CommandBehavior.CloseConnection, this closes only the inner SQLite connection.
            ' The VistaDBConnection still holds that connection in mInner, reports Open and keeps
            ' its file claim until its own Close, whereas ADO.NET closes the owning connection
            ' together with the reader.
            mInner.Close()
            mCommand.Dispose()
        End Sub

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mInner.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mInner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mInner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mInner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mInner.RecordsAffected
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Return mInner.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return mInner.NextResult()
        End Function

        Public Overrides Function GetName(ordinal As Integer) As String
            Return mInner.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            Return mInner.GetOrdinal(name)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return mInner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return mInner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Return mInner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Return mInner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return mInner.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal))
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
    End Class

    ' Fill and Update come from DbDataAdapter; the commands are the program's own.
    Public Class VistaDBDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As VistaDBCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, connection As VistaDBConnection)
            Me.SelectCommand = New VistaDBCommand(selectCommandText, connection)
        End Sub

        Public Shadows Property SelectCommand As VistaDBCommand
            Get
                Return CType(MyBase.SelectCommand, VistaDBCommand)
            End Get
            Set(value As VistaDBCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As VistaDBCommand
            Get
                Return CType(MyBase.InsertCommand, VistaDBCommand)
            End Get
            Set(value As VistaDBCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As VistaDBCommand
            Get
                Return CType(MyBase.UpdateCommand, VistaDBCommand)
            End Get
            Set(value As VistaDBCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As VistaDBCommand
            Get
                Return CType(MyBase.DeleteCommand, VistaDBCommand)
            End Get
            Set(value As VistaDBCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class

End Namespace
