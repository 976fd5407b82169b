' Typed data set of the SCHED (appointments) table that the Schedule screen binds: stands in for
' the designer-generated DataSched data set and its SCHEDTableAdapter. The adapter reads and writes
' the SCHED table of the open data file through the program's connection (SysVar.TConn).

Public Class DataSched
    Inherits DataSet

    Private tableSCHED As SCHEDDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSched"
        tableSCHED = New SCHEDDataTable()
        Me.Tables.Add(tableSCHED)
    End Sub

    Public ReadOnly Property SCHED As SCHEDDataTable
        Get
            Return tableSCHED
        End Get
    End Property

    ''' <summary>The appointments: the columns of the SCHED table that the program names.</summary>
    Public Class SCHEDDataTable
        Inherits DataTable

        ' APPOINTMENTID holds the scheduler's appointment id (a GUID as text); the customer code and
        ' the unit number are text keys; STARTDATE and ENDDATE are date-times.
        Friend Shared ReadOnly ColumnNames As String() = {"APPOINTMENTID", "CUST_ID", "UNITNO", "STARTDATE", "ENDDATE", "DESCRIPTION", "SUBJECT", "LOCATION"}

        Public Sub New()
            MyBase.New("SCHED")
            For Each cName As String In ColumnNames
                If cName = "STARTDATE" OrElse cName = "ENDDATE" Then
                    Me.Columns.Add(cName, GetType(DateTime))
                Else
                    Me.Columns.Add(cName, GetType(String))
                End If
            Next
        End Sub
    End Class

End Class

Namespace DataSchedTableAdapters

    ''' <summary>Reads the SCHED table into DataSched.SCHED and writes its changes back.</summary>
    Public Class SCHEDTableAdapter
        Inherits System.ComponentModel.Component

        Private Const KeyColumn As String = "APPOINTMENTID"

        Public Property ClearBeforeFill As Boolean = True

        ''' <summary>Loads every SCHED row; the loaded rows are Unchanged.</summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim tmp As New DataTable("SCHED")
            Dim adapter As New VistaDB.Provider.VistaDBDataAdapter()
            adapter.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT " & String.Join(", ", DataSched.SCHEDDataTable.ColumnNames) & " FROM SCHED", SysVar.TConn)
            adapter.Fill(tmp)
            adapter.Dispose()

            If ClearBeforeFill Then
                dataTable.Clear()
            End If
            dataTable.BeginLoadData()
            Try
                For Each src As DataRow In tmp.Rows
                    Dim values(dataTable.Columns.Count - 1) As Object
                    For i As Integer = 0 To dataTable.Columns.Count - 1
                        Dim col As DataColumn = dataTable.Columns(i)
                        values(i) = DBNull.Value
                        If tmp.Columns.Contains(col.ColumnName) Then
                            values(i) = ToColumnType(src(col.ColumnName), col.DataType)
                        End If
                    Next
                    dataTable.LoadDataRow(values, True)
                Next
            Finally
                dataTable.EndLoadData()
            End Try
            Return tmp.Rows.Count
        End Function

        ''' <summary>Writes the added, changed and deleted rows to SCHED, row by row by APPOINTMENTID.</summary>
        Public Function Update(ByVal dataTable As DataTable) As Integer
            Dim nDone As Integer = 0
            Dim rows As New List(Of DataRow)
            For Each r As DataRow In dataTable.Rows
                rows.Add(r)
            Next

            For Each r As DataRow In rows
                Dim cmd As VistaDB.Provider.VistaDBCommand = Nothing
                Select Case r.RowState
                    Case DataRowState.Added
                        Dim names As New List(Of String)
                        Dim pNames As New List(Of String)
                        For Each col As DataColumn In dataTable.Columns
                            names.Add(col.ColumnName)
                            pNames.Add("@" & col.ColumnName)
                        Next
                        cmd = New VistaDB.Provider.VistaDBCommand("INSERT INTO SCHED (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", pNames) & ")", SysVar.TConn)
                        For Each col As DataColumn In dataTable.Columns
                            cmd.Parameters.AddWithValue("@" & col.ColumnName, r(col))
                        Next
                    Case DataRowState.Modified
                        Dim sets As New List(Of String)
                        For Each col As DataColumn In dataTable.Columns
                            sets.Add(col.ColumnName & " = @" & col.ColumnName)
                        Next
                        cmd = New VistaDB.Provider.VistaDBCommand("UPDATE SCHED SET " & String.Join(", ", sets) & " WHERE " & KeyColumn & " = @Original_Key", SysVar.TConn)
                        For Each col As DataColumn In dataTable.Columns
                            cmd.Parameters.AddWithValue("@" & col.ColumnName, r(col))
                        Next
                        cmd.Parameters.AddWithValue("@Original_Key", r(KeyColumn, DataRowVersion.Original))
                    Case DataRowState.Deleted
                        cmd = New VistaDB.Provider.VistaDBCommand("DELETE FROM SCHED WHERE " & KeyColumn & " = @Original_Key", SysVar.TConn)
                        cmd.Parameters.AddWithValue("@Original_Key", r(KeyColumn, DataRowVersion.Original))
                End Select

                If cmd IsNot Nothing Then
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    r.AcceptChanges()
                    nDone += 1
                End If
            Next

            Return nDone
        End Function

        ' The data file may hand back a date as text or a GUID key as a Guid: both are turned into
        ' the column's own type.
        Private Shared Function ToColumnType(ByVal value As Object, ByVal toType As Type) As Object
            If value Is Nothing OrElse IsDBNull(value) Then
                Return DBNull.Value
            End If
            If toType Is GetType(String) Then
                Return value.ToString
            End If
            If toType Is GetType(DateTime) AndAlso Not TypeOf value Is DateTime Then
                Dim s As String = value.ToString.Trim
                If s.Length = 0 Then
                    Return DBNull.Value
                End If
                Return CDate(s)
            End If
            Return value
        End Function

    End Class

End Namespace
