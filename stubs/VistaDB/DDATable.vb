' Stand-in for VistaDB's record-level table (IVistaDBTable): a cursor over one SQLite table.
' The current row is held as its rowid, its typed values (for Get) and its stored values (for
' the key compares of the next move). Put* collect changes that Post writes (INSERT after
' Insert, else UPDATE); moving or closing posts pending changes first. Delete moves on to the
' next row. Locks are per process: another database object locking the same row gets error 164.
Imports System.IO
Imports VistaDB

Namespace VistaDB.DDA

    Friend Class DdaTable
        Implements IVistaDBTable

        Private ReadOnly mDb As DdaDatabase
        Private ReadOnly mName As String
        Private ReadOnly mCols As New List(Of String)
        Private ReadOnly mTypes As New List(Of Type)
        Private ReadOnly mPos As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly mSelect As String

        Private mIndex As String = ""
        Private ReadOnly mKeyCols As New List(Of Integer)
        Private ReadOnly mKeyDesc As New List(Of Boolean)
        Private mFilter As String = ""

        Private mRowId As Long
        Private mValues As Object()
        Private mRaw As Object()
        Private mHasRow As Boolean
        Private mEof As Boolean
        Private mBof As Boolean
        Private mInserting As Boolean
        Private ReadOnly mPending As New Dictionary(Of Integer, Object)
        Private mClosed As Boolean

        Friend Sub New(db As DdaDatabase, name As String)
            mDb = db
            mName = name
            Using c = db.Command("PRAGMA table_info(" & Quote(name) & ")", Nothing), r = c.ExecuteReader()
                While r.Read()
                    mPos(r.GetString(1)) = mCols.Count
                    mCols.Add(r.GetString(1))
                End While
            End Using
            Using c = db.Command("SELECT * FROM " & Quote(name) & " LIMIT 0", Nothing), r = c.ExecuteReader()
                For i = 0 To r.FieldCount - 1
                    mTypes.Add(Bridge.FieldType(r, i))
                Next
            End Using
            ' rowid, the columns as declared, then the same columns as stored (unary + drops the type)
            mSelect = "SELECT rowid, " & String.Join(", ", mCols.ConvertAll(Function(n) Quote(n))) & ", " &
                      String.Join(", ", mCols.ConvertAll(Function(n) "+" & Quote(n))) & " FROM " & Quote(name)
            ReDim mValues(mCols.Count - 1)
            ReDim mRaw(mCols.Count - 1)
            ClearBuffer()
            First()
        End Sub

        Private Sub ClearBuffer()
            For i = 0 To mCols.Count - 1
                mValues(i) = DBNull.Value
                mRaw(i) = DBNull.Value
            Next
            mHasRow = False
            mRowId = 0
        End Sub

        Private ReadOnly Property LockPrefix As String
            Get
                Return mDb.Key & "|" & mName.ToUpperInvariant() & "|"
            End Get
        End Property

        Private Function Col(columnName As String) As Integer
            Dim i As Integer
            If columnName Is Nothing OrElse Not mPos.TryGetValue(columnName.Trim(), i) Then
                Throw New Diagnostic.VistaDBException(ErrGeneral, "Column not found: " & columnName & " in table " & mName)
            End If
            Return i
        End Function

        ' ---- reading rows ----

        ' Loads the first row of the query into the buffer; False (buffer kept) when there is none.
        Private Function Fetch(where As String, order As String, args As List(Of Object), Optional useFilter As Boolean = True) As Boolean
            If mClosed Then Throw New Diagnostic.VistaDBException(ErrGeneral, "Table is closed: " & mName)
            Dim sql As String = mSelect & " WHERE (" & where & ")"
            If useFilter AndAlso mFilter.Length > 0 Then sql &= " AND (" & mFilter & ")"
            If order IsNot Nothing Then sql &= " ORDER BY " & order
            sql &= " LIMIT 1"
            Try
                Using c = mDb.Command(sql, args), r = c.ExecuteReader()
                    If Not r.Read() Then Return False
                    mRowId = r.GetInt64(0)
                    For i = 0 To mCols.Count - 1
                        mValues(i) = ReadValue(r, i + 1)
                        mRaw(i) = ReadValue(r, i + 1 + mCols.Count)
                    Next
                End Using
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
            mHasRow = True
            Return True
        End Function

        Private Function OrderBy(forward As Boolean) As String
            Dim parts As New List(Of String)
            For k = 0 To mKeyCols.Count - 1
                parts.Add(Quote(mCols(mKeyCols(k))) & If(mKeyDesc(k) = forward, " DESC", ""))
            Next
            parts.Add("rowid" & If(forward, "", " DESC"))
            Return String.Join(", ", parts)
        End Function

        ' Rows strictly after (forward) or before the current row in the active order. NULL sorts
        ' lowest, as in SQLite's ORDER BY.
        Private Function Beyond(forward As Boolean, args As List(Of Object)) As String
            args.Add(mRowId)
            Dim expr As String = "rowid " & If(forward, ">", "<") & " @p" & (args.Count - 1)
            Dim hint As String = ""
            For k = mKeyCols.Count - 1 To 0 Step -1
                Dim c As String = Quote(mCols(mKeyCols(k)))
                Dim v As Object = mRaw(mKeyCols(k))
                Dim up As Boolean = (forward <> mKeyDesc(k))
                Dim gt, eq As String
                If v Is DBNull.Value Then
                    gt = If(up, c & " IS NOT NULL", "0")
                    eq = c & " IS NULL"
                Else
                    args.Add(v)
                    Dim p As String = "@p" & (args.Count - 1)
                    gt = If(up, c & " > " & p, "(" & c & " < " & p & " OR " & c & " IS NULL)")
                    eq = c & " = " & p
                    ' a plain range on the first key column lets SQLite seek in the index
                    If k = 0 AndAlso up Then hint = " AND " & c & " >= " & p
                End If
                expr = gt & " OR (" & eq & " AND (" & expr & "))"
            Next
            Return "(" & expr & ")" & hint
        End Function

        Private Sub Settle(found As Boolean, forward As Boolean)
            If found Then
                mEof = False
                mBof = False
            ElseIf forward Then
                mEof = True
                If Not mHasRow Then mBof = True
            Else
                mBof = True
                If Not mHasRow Then mEof = True
            End If
        End Sub

        ' ---- moving ----

        Public Sub First() Implements IVistaDBTable.First
            PostPending()
            If Not Fetch("1", OrderBy(True), New List(Of Object)) Then
                ClearBuffer()
                mEof = True
                mBof = True
            Else
                Settle(True, True)
            End If
        End Sub

        Public Sub Last() Implements IVistaDBTable.Last
            PostPending()
            If Not Fetch("1", OrderBy(False), New List(Of Object)) Then
                ClearBuffer()
                mEof = True
                mBof = True
            Else
                Settle(True, False)
            End If
        End Sub

        Public Sub [Next]() Implements IVistaDBTable.Next
            PostPending()
            If mEof Then Return
            If mBof OrElse Not mHasRow Then
                First()
                Return
            End If
            Dim args As New List(Of Object)
            Settle(Fetch(Beyond(True, args), OrderBy(True), args), True)
        End Sub

        Public Sub Prev() Implements IVistaDBTable.Prev
            PostPending()
            If mBof Then Return
            If mEof OrElse Not mHasRow Then
                Last()
                Return
            End If
            Dim args As New List(Of Object)
            Settle(Fetch(Beyond(False, args), OrderBy(False), args), False)
        End Sub

        Public Sub MoveBy(rows As Integer) Implements IVistaDBTable.MoveBy
            For i = 1 To Math.Abs(rows)
                If rows > 0 Then
                    If mEof Then Exit For
                    [Next]()
                Else
                    If mBof Then Exit For
                    Prev()
                End If
            Next
        End Sub

        Public ReadOnly Property EndOfTable As Boolean Implements IVistaDBTable.EndOfTable
            Get
                Return mEof
            End Get
        End Property

        Public ReadOnly Property StartOfTable As Boolean Implements IVistaDBTable.StartOfTable
            Get
                Return mBof
            End Get
        End Property

        ' ---- indexes ----

        Private Function SqlIndexName(indexName As String) As String
            Return (mName & "_" & indexName.Trim()).ToUpperInvariant()
        End Function

        ' Key columns of an SQLite index (index_xinfo gives the DESC flags); False if no such index.
        Private Function ReadIndex(sqlName As String, cols As List(Of Integer), desc As List(Of Boolean)) As Boolean
            Using c = mDb.Command("PRAGMA index_xinfo(" & Quote(sqlName) & ")", Nothing), r = c.ExecuteReader()
                While r.Read()
                    If Convert.ToInt64(r("key")) = 1 AndAlso Convert.ToInt64(r("cid")) >= 0 Then
                        cols.Add(CInt(r("cid")))
                        desc.Add(Convert.ToInt64(r("desc")) = 1)
                    End If
                End While
            End Using
            Return cols.Count > 0
        End Function

        ' Makes NAME the active order. An index missing from the file falls back to the column the
        ' name ends with (TABLE_COL) or, for Find, the columns of the key being looked for.
        Private Sub UseIndex(indexName As String, Optional fallback As List(Of Integer) = Nothing)
            Dim cols As New List(Of Integer), desc As New List(Of Boolean)
            Dim n As String = If(indexName, "").Trim()
            If n.Length > 0 AndAlso Not ReadIndex(SqlIndexName(n), cols, desc) AndAlso Not ReadIndex(n, cols, desc) Then
                Dim i As Integer
                Dim rest As String = If(n.StartsWith(mName & "_", StringComparison.OrdinalIgnoreCase), n.Substring(mName.Length + 1), n)
                If mPos.TryGetValue(rest, i) Then
                    cols.Add(i)
                ElseIf fallback IsNot Nothing AndAlso fallback.Count > 0 Then
                    cols.AddRange(fallback)
                Else
                    Throw New Diagnostic.VistaDBException(ErrGeneral, "Index not found: " & n & " on table " & mName)
                End If
                For Each c In cols
                    desc.Add(False)
                Next
            End If
            mIndex = n
            mKeyCols.Clear()
            mKeyCols.AddRange(cols)
            mKeyDesc.Clear()
            mKeyDesc.AddRange(desc)
        End Sub

        ' Changing the order keeps the current row.
        Public Property ActiveIndex As String Implements IVistaDBTable.ActiveIndex
            Get
                Return mIndex
            End Get
            Set(value As String)
                UseIndex(value)
            End Set
        End Property

        ' "DESC(COL)" marks a descending column; columns are separated by ';'.
        Public Sub CreateIndex(indexName As String, keyExpression As String, primary As Boolean, unique As Boolean) Implements IVistaDBTable.CreateIndex
            Dim parts As New List(Of String)
            For Each k In keyExpression.Split(";"c)
                Dim s As String = k.Trim()
                If s.Length = 0 Then Continue For
                Dim d As Boolean = False
                If s.StartsWith("DESC(", StringComparison.OrdinalIgnoreCase) AndAlso s.EndsWith(")") Then
                    s = s.Substring(5, s.Length - 6).Trim()
                    d = True
                ElseIf s.StartsWith("ASC(", StringComparison.OrdinalIgnoreCase) AndAlso s.EndsWith(")") Then
                    s = s.Substring(4, s.Length - 5).Trim()
                End If
                parts.Add(Quote(mCols(Col(s))) & If(d, " DESC", ""))
            Next
            Dim n As String = SqlIndexName(indexName)
            Try
                mDb.Execute("DROP INDEX IF EXISTS " & Quote(n))
                mDb.Execute("CREATE " & If(unique OrElse primary, "UNIQUE ", "") & "INDEX " & Quote(n) & " ON " & Quote(mName) & " (" & String.Join(", ", parts) & ")")
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
        End Sub

        Public Sub DropIndex(indexName As String) Implements IVistaDBTable.DropIndex
            Dim n As String = SqlIndexName(indexName)
            If mDb.Scalar("SELECT name FROM sqlite_master WHERE type='index' AND name = @p0 COLLATE NOCASE", n) Is Nothing Then n = indexName.Trim()
            Try
                mDb.Execute("DROP INDEX IF EXISTS " & Quote(n))
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
            If String.Equals(indexName.Trim(), mIndex, StringComparison.OrdinalIgnoreCase) Then UseIndex("")
        End Sub

        ' The indexes made with CREATE INDEX, by their VistaDB names.
        Public ReadOnly Property RegularIndexes As IVistaDBIndexCollection Implements IVistaDBTable.RegularIndexes
            Get
                Dim l As New IndexList
                Dim names As New List(Of String)
                Using c = mDb.Command("PRAGMA index_list(" & Quote(mName) & ")", Nothing), r = c.ExecuteReader()
                    While r.Read()
                        If CStr(r("origin")) = "c" Then names.Add(CStr(r("name")))
                    End While
                End Using
                For Each n In names
                    Dim cols As New List(Of Integer), desc As New List(Of Boolean)
                    ReadIndex(n, cols, desc)
                    Dim key As New List(Of String)
                    For k = 0 To cols.Count - 1
                        key.Add(If(desc(k), "DESC(" & mCols(cols(k)) & ")", mCols(cols(k))))
                    Next
                    Dim vn As String = If(n.StartsWith(mName & "_", StringComparison.OrdinalIgnoreCase), n.Substring(mName.Length + 1), n)
                    l.Add(New IndexInfo(vn, String.Join(";", key)))
                Next
                Return l
            End Get
        End Property

        Public ReadOnly Property Indexes As IVistaDBIndexCollection Implements IVistaDBTable.Indexes
            Get
                Return RegularIndexes
            End Get
        End Property

        ' ---- finding ----

        ' "COL:value;COL2:value" with values as SQL literals ('text', numbers, True/False, NULL).
        Private Function ParseKey(spec As String) As List(Of KeyValuePair(Of Integer, Object))
            Dim l As New List(Of KeyValuePair(Of Integer, Object))
            Dim i As Integer = 0
            While i < spec.Length
                Dim colon As Integer = spec.IndexOf(":"c, i)
                If colon < 0 Then Exit While
                Dim name As String = spec.Substring(i, colon - i).Trim()
                i = colon + 1
                While i < spec.Length AndAlso spec(i) = " "c
                    i += 1
                End While
                Dim v As Object
                If i < spec.Length AndAlso spec(i) = "'"c Then
                    Dim sb As New Text.StringBuilder()
                    i += 1
                    While i < spec.Length
                        If spec(i) = "'"c Then
                            If i + 1 < spec.Length AndAlso spec(i + 1) = "'"c Then
                                sb.Append("'"c)
                                i += 2
                                Continue While
                            End If
                            i += 1
                            Exit While
                        End If
                        sb.Append(spec(i))
                        i += 1
                    End While
                    v = ParamValue(sb.ToString())
                    Dim semi As Integer = spec.IndexOf(";"c, i)
                    i = If(semi < 0, spec.Length, semi + 1)
                Else
                    Dim semi As Integer = spec.IndexOf(";"c, i)
                    Dim s As String = If(semi < 0, spec.Substring(i), spec.Substring(i, semi - i)).Trim()
                    i = If(semi < 0, spec.Length, semi + 1)
                    Dim n As Long, d As Double
                    If s.Equals("NULL", StringComparison.OrdinalIgnoreCase) Then
                        v = DBNull.Value
                    ElseIf s.Equals("TRUE", StringComparison.OrdinalIgnoreCase) Then
                        v = 1L
                    ElseIf s.Equals("FALSE", StringComparison.OrdinalIgnoreCase) Then
                        v = 0L
                    ElseIf Long.TryParse(s, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, n) Then
                        v = n
                    ElseIf Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then
                        v = d
                    Else
                        v = ParamValue(s)
                    End If
                End If
                l.Add(New KeyValuePair(Of Integer, Object)(Col(name), v))
            End While
            Return l
        End Function

        ' Positions on the first row (in the index's order) whose given key columns equal the
        ' values. With softPosition, a miss lands on the first row with a greater key.
        Public Function Find(keyExpression As String, indexName As String, Optional partialMatching As Boolean = False, Optional softPosition As Boolean = False) As Boolean Implements IVistaDBTable.Find
            PostPending()
            Dim keys = ParseKey(If(keyExpression, ""))
            If indexName IsNot Nothing AndAlso indexName.Trim().Length > 0 Then UseIndex(indexName, keys.ConvertAll(Function(k) k.Key))
            Dim args As New List(Of Object)
            Dim conds As New List(Of String) From {"1"}
            For Each k In keys
                If k.Value Is DBNull.Value Then
                    conds.Add(Quote(mCols(k.Key)) & " IS NULL")
                Else
                    args.Add(k.Value)
                    conds.Add(Quote(mCols(k.Key)) & " = @p" & (args.Count - 1))
                End If
            Next
            If Fetch(String.Join(" AND ", conds), OrderBy(True), args) Then
                Settle(True, True)
                Return True
            End If
            If softPosition Then
                ' at or after the key: compare the leading index columns that the key gives
                Dim given As New Dictionary(Of Integer, Object)
                For Each k In keys
                    given(k.Key) = k.Value
                Next
                args.Clear()
                Dim expr As String = "1"
                Dim lead As Integer = 0
                While lead < mKeyCols.Count AndAlso given.ContainsKey(mKeyCols(lead))
                    lead += 1
                End While
                For k = lead - 1 To 0 Step -1
                    Dim c As String = Quote(mCols(mKeyCols(k)))
                    Dim v As Object = given(mKeyCols(k))
                    If v Is DBNull.Value Then
                        expr = If(mKeyDesc(k), c & " IS NULL AND (" & expr & ")", c & " IS NOT NULL OR (" & c & " IS NULL AND (" & expr & "))")
                    Else
                        args.Add(v)
                        Dim p As String = "@p" & (args.Count - 1)
                        expr = If(mKeyDesc(k), "(" & c & " < " & p & " OR " & c & " IS NULL)", c & " > " & p) & " OR (" & c & " = " & p & " AND (" & expr & "))"
                    End If
                Next
                Settle(Fetch(expr, OrderBy(True), args), True)
            End If
            Return False
        End Function

        ' ---- values ----

        Private Function Typed(i As Integer, v As Object) As Object
            If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
            Dim t As Type = mTypes(i)
            If t Is Nothing OrElse t Is GetType(Object) OrElse t.IsInstanceOfType(v) Then Return v
            Try
                Return Convert.ChangeType(v, t, Globalization.CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return v
            End Try
        End Function

        Public Function [Get](columnName As String) As IVistaDBValue Implements IVistaDBTable.Get
            Dim i As Integer = Col(columnName)
            If mPending.ContainsKey(i) Then Return New ColumnValue(Typed(i, mPending(i)))
            If mInserting Then Return New ColumnValue(DBNull.Value)
            Return New ColumnValue(mValues(i))
        End Function

        Private Sub Put(columnName As String, value As Object)
            mPending(Col(columnName)) = If(value, DBNull.Value)
        End Sub

        Public Sub PutString(columnName As String, value As String) Implements IVistaDBTable.PutString
            Put(columnName, value)
        End Sub

        Public Sub PutInt32(columnName As String, value As Integer) Implements IVistaDBTable.PutInt32
            Put(columnName, value)
        End Sub

        Public Sub PutInt64(columnName As String, value As Long) Implements IVistaDBTable.PutInt64
            Put(columnName, value)
        End Sub

        Public Sub PutDouble(columnName As String, value As Double) Implements IVistaDBTable.PutDouble
            Put(columnName, value)
        End Sub

        Public Sub PutDateTime(columnName As String, value As Date) Implements IVistaDBTable.PutDateTime
            Put(columnName, value)
        End Sub

        Public Sub PutBoolean(columnName As String, value As Boolean) Implements IVistaDBTable.PutBoolean
            Put(columnName, value)
        End Sub

        Public Sub PutNull(columnName As String) Implements IVistaDBTable.PutNull
            Put(columnName, DBNull.Value)
        End Sub

        Public Sub PutFromFile(columnName As String, fileName As String) Implements IVistaDBTable.PutFromFile
            Put(columnName, File.ReadAllBytes(fileName))
        End Sub

        Public Sub GetToFile(columnName As String, fileName As String) Implements IVistaDBTable.GetToFile
            Dim v As Object = [Get](columnName).Value
            If TypeOf v Is Byte() Then
                File.WriteAllBytes(fileName, CType(v, Byte()))
            ElseIf v IsNot DBNull.Value Then
                File.WriteAllText(fileName, v.ToString())
            End If
        End Sub

        Public ReadOnly Property CurrentRow As IVistaDBRow Implements IVistaDBTable.CurrentRow
            Get
                Return New DdaRow(Me, mRowId)
            End Get
        End Property

        Public ReadOnly Property RowCount As Long Implements IVistaDBTable.RowCount
            Get
                Return Convert.ToInt64(mDb.Scalar("SELECT COUNT(*) FROM " & Quote(mName)))
            End Get
        End Property

        ' ---- writing ----

        Public Sub Insert() Implements IVistaDBTable.Insert
            PostPending()
            mInserting = True
            mPending.Clear()
        End Sub

        Public Sub Post() Implements IVistaDBTable.Post
            If Not mInserting AndAlso mPending.Count = 0 Then Return
            Dim keys As New List(Of Integer)(mPending.Keys)
            Dim args As New List(Of Object)
            For Each i In keys
                args.Add(ParamValue(mPending(i)))
            Next
            Try
                If mInserting Then
                    If keys.Count = 0 Then
                        mDb.Execute("INSERT INTO " & Quote(mName) & " DEFAULT VALUES")
                    Else
                        mDb.Execute("INSERT INTO " & Quote(mName) & " (" & String.Join(", ", keys.ConvertAll(Function(i) Quote(mCols(i)))) &
                                    ") VALUES (" & String.Join(", ", keys.ConvertAll(Function(i) "@p" & keys.IndexOf(i))) & ")", args.ToArray())
                    End If
                    mRowId = Convert.ToInt64(mDb.Scalar("SELECT last_insert_rowid()"))
                Else
                    If Not mHasRow OrElse mEof OrElse mBof Then Throw New Diagnostic.VistaDBException(ErrGeneral, "No current row to update in " & mName)
                    args.Add(mRowId)
                    mDb.Execute("UPDATE " & Quote(mName) & " SET " & String.Join(", ", keys.ConvertAll(Function(i) Quote(mCols(i)) & " = @p" & keys.IndexOf(i))) &
                                " WHERE rowid = @p" & keys.Count, args.ToArray())
                End If
            Catch ex As Exception
                Throw Wrap(ex)
            Finally
                mInserting = False
                mPending.Clear()
            End Try
            Fetch("rowid = @p0", Nothing, New List(Of Object) From {mRowId}, False)
            Settle(True, True)
        End Sub

        ' Pending changes are written before the cursor moves; an Insert with nothing put is dropped.
        Private Sub PostPending()
            If mPending.Count > 0 Then
                Post()
            Else
                mInserting = False
            End If
        End Sub

        Public Sub Delete() Implements IVistaDBTable.Delete
            If mInserting Then
                mInserting = False
                mPending.Clear()
                Return
            End If
            mPending.Clear()
            If Not mHasRow OrElse mEof OrElse mBof Then Return
            Try
                mDb.Execute("DELETE FROM " & Quote(mName) & " WHERE rowid = @p0", mRowId)
            Catch ex As Exception
                Throw Wrap(ex)
            End Try
            Dim args As New List(Of Object)
            Settle(Fetch(Beyond(True, args), OrderBy(True), args), True)
        End Sub

        Public Sub Lock(rowId As Long) Implements IVistaDBTable.Lock
            LockRow(LockPrefix & rowId & "|", mDb)
        End Sub

        Public Sub Unlock(rowId As Long) Implements IVistaDBTable.Unlock
            UnlockRows(LockPrefix & rowId & "|", mDb)
        End Sub

        ' ---- filter, name, closing ----

        ' A WHERE condition in the program's SQL that every move then honours.
        Public Sub SetFilter(expression As String, optimize As Boolean) Implements IVistaDBTable.SetFilter
            mFilter = If(Translate(expression), "").Trim()
        End Sub

        Public Sub ResetFilter() Implements IVistaDBTable.ResetFilter
            mFilter = ""
        End Sub

        Public ReadOnly Property Name As String Implements IVistaDBTable.Name
            Get
                Return mName
            End Get
        End Property

        Public Sub Close() Implements IVistaDBTable.Close
            If mClosed Then Return
            If mDb.Conn IsNot Nothing Then PostPending()
            mClosed = True
            mDb.Forget(Me)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace
