' Stand-in for VistaDB's record-level API (VistaDB.DDA): open a data file, open a table and walk
' it row by row in the order of a named index, find, read, write, lock, index, export/import XML.
' All of it runs as SQL against SQLite (Mono.Data.Sqlite):
' - the SQLite index for VistaDB index NAME on table TABLE is named TABLE_NAME;
' - rows come in the active index's key order (then rowid); with no index, in rowid order;
' - the cursor remembers the current row's stored key values, so Next/Prev are "first row after
'   this key" queries and stay right while other code inserts or deletes rows;
' - text columns are declared COLLATE RTRIM, so trailing spaces of padded keys do not count.
Imports System.IO
Imports Mono.Data.Sqlite
Imports VistaDB

Namespace VistaDB.DDA

    Public Enum VistaDBXmlWriteMode
        DataOnly = 0
        [Structure] = 1       ' the tables' schema and data
    End Enum

    Public Enum VistaDBXmlReadMode
        IgnoreSchema = 0    ' rows go into the tables as they are in the target file
        ReadSchema = 1
    End Enum

    Public Interface IVistaDBIndexInformation
        ReadOnly Property Name As String
        ReadOnly Property KeyExpression As String
    End Interface

    Public Interface IVistaDBIndexCollection
        Inherits IEnumerable(Of IVistaDBIndexInformation)
        ReadOnly Property Count As Integer
    End Interface

    Public Interface IVistaDBRow
        ReadOnly Property RowId As Long
        Default ReadOnly Property Item(columnName As String) As IVistaDBValue
    End Interface

    Public Interface IVistaDBTable
        Inherits IDisposable
        ReadOnly Property Name As String
        Property ActiveIndex As String
        ReadOnly Property EndOfTable As Boolean
        ReadOnly Property StartOfTable As Boolean
        ReadOnly Property RowCount As Long
        ReadOnly Property CurrentRow As IVistaDBRow
        ReadOnly Property RegularIndexes As IVistaDBIndexCollection
        ReadOnly Property Indexes As IVistaDBIndexCollection
        Sub First()
        Sub Last()
        Sub [Next]()
        Sub Prev()
        Sub MoveBy(rows As Integer)
        Function Find(keyExpression As String, indexName As String, Optional partialMatching As Boolean = False, Optional softPosition As Boolean = False) As Boolean
        Function [Get](columnName As String) As IVistaDBValue
        Sub PutString(columnName As String, value As String)
        Sub PutInt32(columnName As String, value As Integer)
        Sub PutInt64(columnName As String, value As Long)
        Sub PutDouble(columnName As String, value As Double)
        Sub PutDateTime(columnName As String, value As Date)
        Sub PutBoolean(columnName As String, value As Boolean)
        Sub PutNull(columnName As String)
        Sub PutFromFile(columnName As String, fileName As String)
        Sub GetToFile(columnName As String, fileName As String)
        Sub Insert()
        Sub Post()
        Sub Delete()
        Sub Lock(rowId As Long)
        Sub Unlock(rowId As Long)
        Sub SetFilter(expression As String, optimize As Boolean)
        Sub ResetFilter()
        Sub CreateIndex(indexName As String, keyExpression As String, primary As Boolean, unique As Boolean)
        Sub DropIndex(indexName As String)
        Sub Close()
    End Interface

    Public Interface IVistaDBDatabase
        Inherits IDisposable
        ReadOnly Property Name As String
        ReadOnly Property IsClosed As Boolean
        Function OpenTable(tableName As String, exclusive As Boolean, [readOnly] As Boolean) As IVistaDBTable
        Sub Close()
        Sub ClearXmlTransferList()
        Sub AddToXmlTransferList(tableName As String)
        Sub ExportXml(fileName As String, mode As VistaDBXmlWriteMode)
        Sub ImportXml(fileName As String, mode As VistaDBXmlReadMode, replaceData As Boolean)
    End Interface

    Public Interface IVistaDBDDA
        Function OpenDatabase(fileName As String, mode As VistaDBDatabaseOpenMode, password As String) As IVistaDBDatabase
        Sub PackDatabase(fileName As String, password As String, backup As Boolean, callback As Object)
    End Interface

    Public NotInheritable Class VistaDBEngine
        Private Shared ReadOnly mConnections As New VistaDBEngineConnections
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Connections As VistaDBEngineConnections
            Get
                Return mConnections
            End Get
        End Property
    End Class

    Public NotInheritable Class VistaDBEngineConnections
        Friend Sub New()
        End Sub
        Public Function OpenDDA() As IVistaDBDDA
            Return New DdaEngine()
        End Function
        ' Nothing is pooled here; open databases stay open until their owners close them.
        Public Sub Clear()
        End Sub
    End Class

    Friend Class DdaEngine
        Implements IVistaDBDDA

        ''' <summary>
        ''' The password is never passed on here, so an encrypted file cannot be opened; VistaDB
        ''' uses it to decrypt a protected database. Only exclusivity is taken from the mode.
        ''' </summary>
        Public Function OpenDatabase(fileName As String, mode As VistaDBDatabaseOpenMode, password As String) As IVistaDBDatabase Implements IVistaDBDDA.OpenDatabase
            Return New DdaDatabase(fileName, mode)
        End Function

        ' Compacts the file (VACUUM); like an exclusive open it needs the file free.
        Public Sub PackDatabase(fileName As String, password As String, backup As Boolean, callback As Object) Implements IVistaDBDDA.PackDatabase
            Dim key As String = FileKey(fileName)
            Dim holder As New Object
            Acquire(key, holder, True)
            Try
                Using c = OpenSqlite(fileName), cmd = c.CreateCommand()
                    cmd.CommandText = "VACUUM"
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw Wrap(ex)
            Finally
                Release(key, holder)
            End Try
        End Sub
    End Class

    Friend Class IndexInfo
        Implements IVistaDBIndexInformation
        Friend Sub New(name As String, key As String)
            Me.Name = name
            KeyExpression = key
        End Sub
        Public ReadOnly Property Name As String Implements IVistaDBIndexInformation.Name
        Public ReadOnly Property KeyExpression As String Implements IVistaDBIndexInformation.KeyExpression
    End Class

    Friend Class IndexList
        Inherits List(Of IVistaDBIndexInformation)
        Implements IVistaDBIndexCollection
        Public ReadOnly Property CountOf As Integer Implements IVistaDBIndexCollection.Count
            Get
                Return Count
            End Get
        End Property
    End Class

    Friend Class DdaRow
        Implements IVistaDBRow
        Private ReadOnly mTable As DdaTable
        Private ReadOnly mRowId As Long
        Friend Sub New(t As DdaTable, rowId As Long)
            mTable = t
            mRowId = rowId
        End Sub
        Public ReadOnly Property RowId As Long Implements IVistaDBRow.RowId
            Get
                Return mRowId
            End Get
        End Property
        Default Public ReadOnly Property Item(columnName As String) As IVistaDBValue Implements IVistaDBRow.Item
            Get
                Return mTable.Get(columnName)
            End Get
        End Property
    End Class

    Friend Class DdaDatabase
        Implements IVistaDBDatabase

        Friend Conn As SqliteConnection
        Friend ReadOnly Key As String
        Private ReadOnly mName As String
        Private ReadOnly mTransfer As New List(Of String)
        Private ReadOnly mTables As New List(Of DdaTable)

        Friend Sub New(fileName As String, mode As VistaDBDatabaseOpenMode)
            mName = fileName
            Key = FileKey(fileName)
            Acquire(Key, Me, mode = VistaDBDatabaseOpenMode.ExclusiveReadWrite OrElse mode = VistaDBDatabaseOpenMode.ExclusiveReadOnly)
            Try
                Conn = OpenSqlite(fileName)
            Catch ex As Exception
                Release(Key, Me)
                Throw Wrap(ex)
            End Try
        End Sub

        Public ReadOnly Property Name As String Implements IVistaDBDatabase.Name
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean Implements IVistaDBDatabase.IsClosed
            Get
                Return Conn Is Nothing
            End Get
        End Property

        Friend Function Command(sql As String, args As IList(Of Object)) As SqliteCommand
            If Conn Is Nothing Then Throw New Diagnostic.VistaDBException(ErrGeneral, "Database is closed.")
            Dim c As SqliteCommand = Conn.CreateCommand()
            c.CommandText = sql
            If args IsNot Nothing Then
                For i = 0 To args.Count - 1
                    c.Parameters.Add(New SqliteParameter("@p" & i, If(args(i), DBNull.Value)))
                Next
            End If
            Return c
        End Function

        Friend Function Scalar(sql As String, ParamArray args As Object()) As Object
            Using c = Command(sql, args)
                Return c.ExecuteScalar()
            End Using
        End Function

        Friend Sub Execute(sql As String, ParamArray args As Object())
            Using c = Command(sql, args)
                c.ExecuteNonQuery()
            End Using
        End Sub

        ' The table's name as stored, or Nothing.
        Friend Function TableName(name As String) As String
            Dim v As Object = Scalar("SELECT name FROM sqlite_master WHERE type='table' AND name = @p0 COLLATE NOCASE", name.Trim())
            Return If(v Is Nothing OrElse v Is DBNull.Value, Nothing, CStr(v))
        End Function

        ''' <summary>
        ''' Both exclusive and readOnly are ignored here, so the table is neither held exclusively
        ''' nor protected against Put and Post; VistaDB honours both flags when opening a table.
        ''' </summary>
        Public Function OpenTable(tableName As String, exclusive As Boolean, [readOnly] As Boolean) As IVistaDBTable Implements IVistaDBDatabase.OpenTable
            Try
                Dim n As String = Me.TableName(tableName)
                If n Is Nothing Then Throw New Diagnostic.VistaDBException(ErrGeneral, "Table does not exist: " & tableName)
                Dim t As New DdaTable(Me, n)
                mTables.Add(t)
                Return t
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
        End Function

        Friend Sub Forget(t As DdaTable)
            mTables.Remove(t)
        End Sub

        Public Sub Close() Implements IVistaDBDatabase.Close
            If Conn Is Nothing Then Return
            For Each t In mTables.ToArray()
                t.Close()
            Next
            UnlockRows(Key & "|", Me)
            Conn.Close()
            Conn.Dispose()
            Conn = Nothing
            Release(Key, Me)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Sub ClearXmlTransferList() Implements IVistaDBDatabase.ClearXmlTransferList
            mTransfer.Clear()
        End Sub

        Public Sub AddToXmlTransferList(tableName As String) Implements IVistaDBDatabase.AddToXmlTransferList
            If tableName IsNot Nothing AndAlso tableName.Trim().Length > 0 Then mTransfer.Add(tableName.Trim())
        End Sub

        ' The listed tables (all tables if none listed) into one DataSet XML file.
        Public Sub ExportXml(fileName As String, mode As VistaDBXmlWriteMode) Implements IVistaDBDatabase.ExportXml
            Try
                Dim names As New List(Of String)
                If mTransfer.Count = 0 Then
                    Using c = Command("SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%' ORDER BY name", Nothing), r = c.ExecuteReader()
                        While r.Read()
                            names.Add(r.GetString(0))
                        End While
                    End Using
                Else
                    For Each n In mTransfer
                        Dim real As String = TableName(n)
                        If real IsNot Nothing AndAlso Not names.Contains(real) Then names.Add(real)
                    Next
                End If
                Using ds As New DataSet("VistaDB")
                    For Each n In names
                        Dim dt As New DataTable(n)
                        Using c = Command("SELECT * FROM " & Quote(n), Nothing)
                            Using r As New Provider.VistaDBDataReader(c.ExecuteReader(), c)
                                dt.Load(r)
                            End Using
                        End Using
                        ds.Tables.Add(dt)
                    Next
                    ds.WriteXml(fileName, If(mode = VistaDBXmlWriteMode.Structure, XmlWriteMode.WriteSchema, XmlWriteMode.IgnoreSchema))
                End Using
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
        End Sub

        ' Rows of the listed tables from the XML file into this file's tables, matching columns by
        ' name; with replaceData the table's old rows go first (a blank file's starting rows).
        Public Sub ImportXml(fileName As String, mode As VistaDBXmlReadMode, replaceData As Boolean) Implements IVistaDBDatabase.ImportXml
            Try
                Using ds As New DataSet()
                    ds.ReadXml(fileName)
                    Using tx = Conn.BeginTransaction()
                        For Each src As DataTable In ds.Tables
                            If mTransfer.Count > 0 AndAlso Not mTransfer.Exists(Function(n) String.Equals(n, src.TableName, StringComparison.OrdinalIgnoreCase)) Then Continue For
                            Dim target As String = TableName(src.TableName)
                            If target Is Nothing Then Continue For
                            Dim have As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                            Using c = Command("PRAGMA table_info(" & Quote(target) & ")", Nothing), r = c.ExecuteReader()
                                While r.Read()
                                    have.Add(r.GetString(1))
                                End While
                            End Using
                            Dim cols As New List(Of DataColumn)
                            For Each dc As DataColumn In src.Columns
                                If have.Contains(dc.ColumnName) Then cols.Add(dc)
                            Next
                            If replaceData Then Execute("DELETE FROM " & Quote(target))
                            If cols.Count = 0 Then Continue For
                            Dim sql As String = "INSERT INTO " & Quote(target) & " (" &
                                String.Join(", ", cols.ConvertAll(Function(dc) Quote(dc.ColumnName))) & ") VALUES (" &
                                String.Join(", ", cols.ConvertAll(Function(dc) "@p" & cols.IndexOf(dc))) & ")"
                            For Each row As DataRow In src.Rows
                                Execute(sql, cols.ConvertAll(Function(dc) row(dc)).ToArray())
                            Next
                        Next
                        tx.Commit()
                    End Using
                End Using
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
        End Sub
    End Class

End Namespace
