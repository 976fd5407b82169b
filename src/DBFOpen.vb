Option Strict Off
Option Explicit On
Option Compare Text

Imports VistaDB.Provider
Imports VistaDB
Imports VistaDB.DDA
Imports System.Array
Imports System
Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' Table helpers shared by screens: CloseDatabase clears the lock flag or closes the object for a
''' named table, and the existence checks look a record up by key.
''' </summary>
Module DBFOpen
    '---------------------------------------------------------
    ' Pubic - Module Level
    ' Module  - DBF Operations
    ' DBF Load or Save
    '---------------------------------------------------------

    Public Sub CloseDatabase(ByVal cTable As String)
        ' Table names are upper-cased, so callers may pass any casing. An unknown name only shows
        ' a message and releases nothing.
        cTable = UCase(cTable)
        Select Case cTable
            ' Several tables share one flag. VAULT, CLOSER, EMPLOYEE, CUSTOMER, INVOICE, INVDET,
            ' PAYMENT, SCACODE and PAYDERCD all clear LockOn, so closing any one releases it for
            ' all of them.
            Case "VAULT"
                LockOn = False

            Case "CLOSER"
                LockOn = False

            Case "VAULTINV"
                LockOnInv = False

            Case "CLOINV"
                LockOnInv = False

            Case "CHARGE"
                LockOnCh = False

            Case "CHARGES"
                LockOnCh = False

            Case "TESTRES"
                LockOnDr = False

            Case "VAUDTL"
                LockOnPay = False

            Case "SALES"
                LockOnSale = False

            Case "EMPLOYEE"
                LockOn = False

            Case "INVLOG"
                LockOnLog = False

            Case "VAULTINVCH"
                LockOnInvCh = False

            Case "TESTINV"
                LockOnTest = False

            Case "TESTDEF"
                LockOnTDef = False

            ' These three tables are objects that get closed and disposed, not flags that get
            ' cleared.
            Case "DORCODE"
                Dorcd.Close()
                Dorcd.Dispose()

            Case "TRNCODE"
                Trncd.Close()
                Trncd.Dispose()

            Case "GLACODE"
                Glcod.Close()
                Glcod.Dispose()

            Case "CUSTOMER"
                LockOn = False

            Case "INVOICE"
                LockOn = False

            Case "INVDET"
                LockOn = False

            Case "PAYMENT"
                LockOn = False

            Case "SCACODE"
                LockOn = False

            Case "PAYDERCD"
                LockOn = False

            Case Else
                ' The name is upper-cased but not trimmed before the match, so " vault " falls
                ' through to here; Trim only tidies the message, which then reads "VAULT Table Not
                ' Yet Coded for CloseDatabase Function."
                MsgBox(cTable.ToString.Trim() + " Table Not Yet Coded for CloseDatabase Function.", MsgBoxStyle.Critical, "Close Database")

        End Select

        ' This runs on every call, including the unknown-table branch.
        GC.Collect()

    End Sub



    ''' <summary>
    ''' Reads one field of the current row as text. A null field gives a single space, not an empty
    ''' string. A VistaDB read error shows a message and also returns that single space, so callers
    ''' cannot tell a failed read from a null. Any other exception type reaches the caller.
    ''' </summary>
    Function GetStrData(tTable As IVistaDBTable, cFieldName As String) As String
        Dim cData As String = " "

        Try
            If tTable.Get(cFieldName.ToString).IsNull Then
                cData = " "
            Else
                ' Under Option Strict Off the field value is converted late-bound to String when
                ' assigned here.
                cData = tTable.Get(cFieldName.ToString).Value
            End If

        Catch ex As VistaDB.Diagnostic.VistaDBException
            MsgBox(ex.Message + " Error in reading data", MsgBoxStyle.Critical, "Read failed")
        End Try

        Return cData.ToString

    End Function

    ''' <summary>
    ''' Unlike GetStrData there is no Try, so an unknown field name or a read error reaches the
    ''' caller. A null field gives 0. Any other value is converted late-bound to Double.
    ''' </summary>
    Function GetDoubleData(tTable As IVistaDBTable, cFieldName As String) As Double
        Dim nData As Double

        If tTable.Get(cFieldName.ToString).IsNull Then
            nData = 0
        Else
            nData = tTable.Get(cFieldName.ToString).Value
        End If

        Return nData
    End Function

    ''' <summary>
    ''' Same pattern as GetDoubleData: a null gives 0 and a non-null value is converted late-bound,
    ''' so a stored value that cannot convert to Int64 throws here.
    ''' </summary>
    Function GetInt64Data(tTable As IVistaDBTable, cFieldName As String) As Int64
        Dim nData As Int64

        If tTable.Get(cFieldName.ToString).IsNull Then
            nData = 0
        Else
            nData = tTable.Get(cFieldName.ToString).Value
        End If

        Return nData
    End Function

    ''' <summary>
    ''' A null gives 0. A stored number outside the Int32 range fails the late-bound conversion and
    ''' throws, because there is no Try.
    ''' </summary>
    Function GetInt32Data(tTable As IVistaDBTable, cFieldName As String) As Int32
        Dim nData As Int32

        If tTable.Get(cFieldName.ToString).IsNull Then
            nData = 0
        Else
            nData = tTable.Get(cFieldName.ToString).Value
        End If

        Return nData
    End Function

    ''' <summary>
    ''' A null field reads as False, so callers cannot tell a stored False from a missing value.
    ''' </summary>
    Function GetBooleanData(tTable As IVistaDBTable, cFieldName As String) As Boolean
        Dim lData As Boolean

        If tTable.Get(cFieldName.ToString).IsNull Then
            lData = False
        Else
            lData = tTable.Get(cFieldName.ToString).Value
        End If

        Return lData
    End Function

    ''' <summary>
    ''' A null date comes back as today's date rather than an empty or minimum date. A caller that
    ''' writes this value back would store today in place of the null.
    ''' </summary>
    Function GetDateData(tTable As IVistaDBTable, cFieldName As String) As Date
        Dim dData As Date

        If tTable.Get(cFieldName.ToString).IsNull Then
            dData = Now.Date
        Else
            dData = tTable.Get(cFieldName.ToString).Value
        End If

        Return dData

    End Function

    ''' <summary>
    ''' Locks the table's current row by its RowId, so the caller must position the table on the row
    ''' first. The result is False only for VistaDB error id 164, which also shows cMsg after the
    ''' engine's text. Any other VistaDB error is caught without a message and still returns True.
    ''' Other exception types reach the caller.
    ''' </summary>
    Function LockRecord(tTable As IVistaDBTable, cMsg As String) As Boolean
        Dim lOk As Boolean = True

        Try
            tTable.Lock(tTable.CurrentRow.RowId)

        Catch ex As VistaDB.Diagnostic.VistaDBException

            If ex.ErrorId = 164 Then
                lOk = False
                MsgBox(ex.Message + " Lock failed.  " + cMsg.ToString.Trim, MsgBoxStyle.Critical, "Record lock failed")

            End If
        End Try

        Return lOk

    End Function

    ''' <summary>
    ''' Closes the shared SQL connection and reopens the same object with the read-only, pooled
    ''' string from ConStr("R"). The result is always True: a failure in Close or Open throws
    ''' instead of returning False.
    ''' </summary>
    Public Function ResetTConn() As Boolean

        SysVar.TConn.Close()

        ' ReturnConn hands back the same instance it was given, so this assignment changes only
        ' its connection string and open state.
        SysVar.TConn = ReturnConn(SysVar.TConn, "R")

        Return True

    End Function

    ''' <summary>
    ''' Sets the connection string on the caller's connection object, opens it, and returns that
    ''' same object. ResetTConn closes it before calling. cR is passed straight to ConStr, which
    ''' reads it as R, W or E.
    ''' </summary>
    Function ReturnConn(Conn As VistaDBConnection, cR As String) As VistaDBConnection
        Dim SQLStrCnf As String

        ' Building the string through ConStr also clears every connection pool, before this
        ' connection opens.
        SQLStrCnf = ConStr(cR.ToString)

        Conn.ConnectionString = SQLStrCnf
        Conn.Open()

        Return Conn

    End Function

    ''' <summary>
    ''' Turns a mode letter into a VistaDB connection string for the data file. The letter is
    ''' matched after ToUpper. "R" is non-exclusive read-only with pooling, "W" is non-exclusive
    ''' read-write and "E" is exclusive read-write. Any other letter leaves the builder's default
    ''' open mode. For example, ConStr("r") gives a read-only string with pooling from 1 to 100
    ''' connections.
    ''' </summary>
    Function ConStr(cRead As String) As String

        ' This runs on every call, whatever the mode letter, so any call drops all pooled
        ' connections in the process. That includes pooled connections held for other open modes.
        VistaDBConnection.ClearAllPools()
        Dim [CStr] As New VistaDBConnectionStringBuilder
        ' Path and file name are trimmed and joined with nothing between them. The stored path
        ' must therefore end with its own directory separator, or the two run together into one
        ' name.
        [CStr].DataSource = SysVar.iDataFilePath.ToString.Trim + SysVar.iDataFileName.ToString.Trim
        If cRead.ToString.ToUpper = "R" Then
            [CStr].OpenMode = VistaDBDatabaseOpenMode.NonexclusiveReadOnly
        End If
        If cRead.ToString.ToUpper = "W" Then
            [CStr].OpenMode = VistaDBDatabaseOpenMode.NonexclusiveReadWrite
        End If
        If cRead.ToString.ToUpper = "E" Then
            [CStr].OpenMode = VistaDBDatabaseOpenMode.ExclusiveReadWrite
        End If

        ' Only the read-only mode turns on pooling. W and E strings keep the builder's default
        ' pooling settings.
        If cRead.ToString.ToUpper = "R" Then
            [CStr].Pooling = True
            [CStr].MinPoolSize = 1
            [CStr].MaxPoolSize = 100
        End If

        Return [CStr].ConnectionString

    End Function


    ''' <summary>
    ''' Opens the data file through the direct data access engine in non-exclusive read-only mode
    ''' and stores it in SysVar.VDatabase. It then opens the eight shared tables and the shared SQL
    ''' connection. The order matters: OpenAllDbf calls OpenOneFile, which uses SysVar.VDatabase, so
    ''' the database must be open first.
    ''' </summary>
    Public Function OpenMainVDBFile() As Boolean
        Dim lOk As Boolean = True

        Try

            ' Unlike ConStr, the path and file name are not trimmed here before they are joined.
            SysVar.VDatabase = VistaDBEngine.Connections.OpenDDA().OpenDatabase(SysVar.iDataFilePath.ToString + SysVar.iDataFileName.ToString, VistaDBDatabaseOpenMode.NonexclusiveReadOnly, Nothing)

        Catch ex As VistaDB.Diagnostic.VistaDBException
            ' A VistaDB failure clears the result, so neither the tables nor the SQL connection
            ' are opened after the message.
            lOK = False
            MsgBox("CANNOT Open Database. Database locked by Another User. " + ex.Message, MsgBoxStyle.Critical, "System Data File Access")
        Catch ex As Exception
            MsgBox("CANNOT Open Database. Database locked by Another User. " + ex.Message, MsgBoxStyle.Critical, "System Data File Access")

        End Try

        If lOK Then
            ' The result of OpenAllDbf is ignored. A table that fails to open throws out of this
            ' method, because this call is outside the Try.
            OpenAllDbf()
            ' SysVar.TConn is passed in as the object to configure and open, so it must already
            ' exist as a connection instance.
            SysVar.TConn = ReturnConn(SysVar.TConn, "R")
        End If

        Return lOK

    End Function

    ''' <summary>
    ''' Opens the eight tables that the rest of the program reaches through SysVar. Each name is
    ''' mapped to its own SysVar field. The loop plus Select Case opens them in array order: INVOICE
    ''' first, SYSVALUE last. The result is always True. An OpenTable failure throws to the caller,
    ''' and tables already opened stay open.
    ''' </summary>
    Public Function OpenAllDbf() As Boolean
        Dim lOk As Boolean = True

        ' Dim aFiles(8) makes elements 0 to 8. Element 0 stays Nothing and the loop starts at 1.
        Dim aFiles(8) As String
        aFiles(1) = "INVOICE"
        aFiles(2) = "INVLAB"
        aFiles(3) = "INVPART"
        aFiles(4) = "WORDER"
        aFiles(5) = "WOPART"
        aFiles(6) = "WOLAB"
        aFiles(7) = "CUSTOMER"
        aFiles(8) = "SYSVALUE"

        For x As Integer = 1 To 8

            Dim cFile As String = aFiles(x).ToString

            ' A name added to the array without a matching Case here is skipped silently. Every
            ' entry also needs a Close in CloseAllFiles.
            Select Case cFile

                Case "INVOICE"
                    SysVar.TInvoiceTable = OpenOneFile("INVOICE")

                Case "INVLAB"
                    SysVar.TInvLabTable = OpenOneFile("INVLAB")

                Case "INVPART"
                    SysVar.TInvPartTable = OpenOneFile("INVPART")

                Case "WORDER"
                    SysVar.TWOrderTable = OpenOneFile("WORDER")

                Case "WOPART"
                    SysVar.TWOPartTable = OpenOneFile("WOPART")

                Case "WOLAB"
                    SysVar.TWOLabTable = OpenOneFile("WOLAB")

                Case "CUSTOMER"
                    SysVar.TCustomerTable = OpenOneFile("CUSTOMER")

                Case "SYSVALUE"
                    SysVar.TSysValueTable = OpenOneFile("SYSVALUE")

            End Select
        Next

        Return lOk

    End Function

    ''' <summary>
    ''' Closes the eight tables that OpenAllDbf opened, in a different order. Each SysVar field must
    ''' hold an opened table, or the Close call on Nothing throws.
    ''' </summary>
    Private Sub CloseAllFiles()

        SysVar.TInvoiceTable.Close()

        SysVar.TInvPartTable.Close()

        SysVar.TInvLabTable.Close()

        SysVar.TWOrderTable.Close()

        SysVar.TWOLabTable.Close()

        SysVar.TWOPartTable.Close()

        SysVar.TCustomerTable.Close()

        SysVar.TSysValueTable.Close()

    End Sub

    ''' <summary>
    ''' Does nothing if the database object already reports closed; otherwise it closes the tables
    ''' before the database. The result is always True. SysVar.VDatabase must be set, since IsClosed
    ''' is read on it.
    ''' </summary>
    Public Function CloseVDBFile() As Boolean

        If SysVar.VDatabase.IsClosed = False Then

            CloseAllFiles()

            SysVar.VDatabase.Close()

        End If

        Return True

    End Function

    ''' <summary>
    ''' Opens one table by name from the database held in SysVar.VDatabase, passing False for both
    ''' flags. The caller owns the returned table and must Close it, as UpdatePOCompleteStatus does.
    ''' </summary>
    Public Function OpenOneFile(cFile As String) As IVistaDBTable
        Dim tbl As IVistaDBTable

        tbl = SysVar.VDatabase.OpenTable(cFile.ToString, False, False)

        Return tbl
    End Function

    ''' <summary>
    ''' Checks a posting date against the fiscal range stored in the first SYSVALUE row, FiscalStart
    ''' to FiscalEnd inclusive. When the date is outside the range, one of the two fields is null,
    ''' or the user agrees to move past the period end, it opens the fiscal-dates dialog. After the
    ''' dialog closes it re-reads the range. The result is True only if the date then falls inside a
    ''' non-null range.
    ''' </summary>
    Public Function ValidatePostDate(dPDate As Date) As Boolean
        Dim lInFiscal As Boolean = False
        Dim lOkToChg As Boolean = False

        ' The range is always read from the first row of the shared SYSVALUE table, so the table
        ' must be open.
        SysVar.TSysValueTable.First()
        If SysVar.TSysValueTable.Get("FiscalStart").IsNull = False And SysVar.TSysValueTable.Get("FiscalEnd").IsNull = False Then
            If dPDate.Date >= CDate(SysVar.TSysValueTable.Get("FiscalStart").Value).Date And dPDate.Date <= CDate(SysVar.TSysValueTable.Get("FiscalEnd").Value).Date Then
                lInFiscal = True
                ' Example: a range of day 1 to day 90 and a posting date of day 90, with today on
                ' day 95. The user is asked, and on Yes the date is treated as outside so the
                ' dialog opens without the warning. If the range is still day 1 to day 90 after
                ' the dialog, the final check returns True anyway.
                If dPDate.Date = CDate(SysVar.TSysValueTable.Get("FiscalEnd").Value).Date Then
                    '                           Last Day of Period
                    If Today.Date > CDate(SysVar.TSysValueTable.Get("FiscalEnd").Value).Date Then
                        If MsgBox("Today's Date is past last day of Transaction Post Date. Move Transaction Date forward to New Posting Period?", MsgBoxStyle.YesNo, "Transaction Posting Date") = MsgBoxResult.Yes Then
                            lInFiscal = False
                            lOkToChg = True
                        End If
                    End If
                End If
            End If
        End If

        ' A No answer to the prompt, or no prompt at all, keeps lInFiscal True when the date is in
        ' range, so the dialog opens only for an out-of-range date, a null bound, or a Yes.
        If lInFiscal = False Then
            If lOkToChg = False Then
                ' The warning is skipped when the user has just answered Yes, because they already
                ' chose to move forward.
                MsgBox("Today's date is not within Transaction Posting Period. Transactions will be posted on last day of the Posting Period. To move forward to new period please set the Transaction Postings dates range.", MsgBoxStyle.Critical, "Transaction Posting Date")
            End If
            Cursor.Current = Cursors.WaitCursor
            Dim FrmF As FrmFiscalDates = New FrmFiscalDates
            FrmF.ShowDialog()
            FrmF.Dispose()
            Cursor.Current = Cursors.Default
        End If

        ' This second check can only set the result to True, never back to False. An in-range date
        ' stays True, and a date that was outside passes only if the range now covers it.
        If SysVar.TSysValueTable.Get("FiscalStart").IsNull = False And SysVar.TSysValueTable.Get("FiscalEnd").IsNull = False Then
            If dPDate.Date >= CDate(SysVar.TSysValueTable.Get("FiscalStart").Value).Date And dPDate.Date <= CDate(SysVar.TSysValueTable.Get("FiscalEnd").Value).Date Then
                lInFiscal = True
            End If
        End If

        Return lInFiscal

    End Function

    ''' <summary>
    ''' Inserts one A/R offset row through the shared SQL connection. POSTED is always False. The
    ''' result is True on success and False only when the user cancels the error prompt.
    ''' </summary>
    Public Function PostOffset(cCust As String, nTrans As Int64, nInv As Int64, nAmt As Double, cTrType As String, cLType As String) As Boolean
        Dim lOK As Boolean = True
        Dim nOffNum As Int64
        Dim cSql, cData As String

        ' The next OFFNUM is taken before the insert runs, so a cancelled insert still uses up
        ' that number.
        nOffNum = ReturnNextInt64Id("OFFSET", "OFFNUM")
        ' The column list and the VALUES text built below must keep the same nine-column order:
        ' customer, transaction, offset number, invoice, amount, date, type, line type, posted.
        cSql = "(CUST_ID, TRANSNO, OFFNUM, INVOICE, AMOUNT, TRANSDATE, TRANSTYPE, LINETYPE, POSTED)"
        cData = "VALUES (" + PrepareStr(cCust.ToString.Trim) + ", " + CStr(nTrans) + ", " + CStr(nOffNum)
        cData = cData.ToString + ", " + CStr(nInv) + ", " + CStr(nAmt)
        ' The post date comes from SysVar.dPostDate, not from a parameter. It is written as a
        ' quoted string with the full English month name, a two-digit day and a four-digit year,
        ' using the invariant culture.
        cData = cData.ToString + ", '" & SysVar.dPostDate.Date.ToString("MMMM dd, yyyy", System.Globalization.CultureInfo.InvariantCulture) + "', "
        cData = cData.ToString + PrepareStr(cTrType.ToString.Trim) + ", " + PrepareStr(cLType.ToString.Trim)
        cData = cData.ToString + ", False)"

        cSql = "INSERT INTO OFFSET " + cSql.ToString.Trim + " " + cData.ToString

        ' Here lOK means "keep trying". Success clears it to end the loop, and each failure shows
        ' a Retry/Cancel box. Retry re-runs the same SQL text unchanged, so a statement error
        ' repeats until the user picks Cancel.
        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()
                iAdapter.InsertCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.InsertCommand.ExecuteNonQuery()
                lOK = False

                iAdapter.Dispose()


            Catch ex As Exception

                If MsgBox(ex.Message(), MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Offset Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Return False
                End If

            End Try

        End While

        Return True

    End Function

    ''' <summary>
    ''' Returns the text of cData, or a single space when IsDBNull reports DBNull for that text.
    ''' </summary>
    Public Function CheckNullString(cData As String) As String
        Dim cField As String = " "
        If IsDBNull(cData.ToString) = False Then
            cField = cData.ToString
        End If
        Return cField.ToString

    End Function

    ''' <summary>
    ''' Looks up one row by a text key and returns its first field, or "first, second" when a second
    ''' field name is given, trimmed. Table and field names are upper-cased and pasted into the SQL.
    ''' The search value goes through PrepareStr. The result is an empty string when no row matches
    ''' or the user cancels.
    ''' </summary>
    Public Function ReturnNameOrDecription(cTableName As String, cFieldName As String, cSearchData As String, cRetField1 As String, cRetField2 As String) As String
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim cName As String
        Dim x As Integer

        cFieldName = cFieldName.ToString.Trim.ToUpper
        cSql = "SELECT " + cFieldName.ToString + ", " + cRetField1.ToString.Trim.ToUpper
        If cRetField2.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + ", " + cRetField2.ToString.Trim.ToUpper
        End If
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper
        cSql = cSql.ToString + " WHERE " + cFieldName.ToString.Trim + " = " + PrepareStr(cSearchData.ToString)

        ' Retry loop shared by the lookups below: success ends the loop, Retry re-runs the same
        ' query, and Cancel ends it. On Cancel an empty DataTable with the expected name is added
        ' if Fill never created one. The row loop after it then sees zero rows instead of failing
        ' on a missing table.
        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        cName = ""
        ' With several matching rows the last one wins. A null first field keeps the previous
        ' row's text, and the second field is appended again.
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            If IsDBNull(dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField1.ToString.Trim.ToUpper)) = False Then
                cName = dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField1.ToString.Trim.ToUpper)
            End If

            If cRetField2.ToString.Trim.Length > 0 Then
                If IsDBNull(dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField2.ToString.Trim.ToUpper)) = False Then
                    ' If the first field is null and the second is "W", the text becomes ", W",
                    ' and the final Trim leaves ", W" with its leading comma.
                    cName = cName & ", " & dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField2.ToString.Trim.ToUpper)
                End If
            End If
        Next

        dSet.Dispose()

        Return cName.ToString.Trim

    End Function

    ''' <summary>
    ''' Same as ReturnNameOrDecription, but the key is numeric. CStr writes it into the SQL
    ''' unquoted, so cFieldName must name a numeric column.
    ''' </summary>
    Public Function ReturnNameOrDecription64(cTableName As String, cFieldName As String, nSearchID As Int64, cRetField1 As String, cRetField2 As String) As String
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim cName As String
        Dim x As Integer

        cFieldName = cFieldName.ToString.Trim.ToUpper
        cSql = "SELECT " + cFieldName.ToString + ", " + cRetField1.ToString.Trim.ToUpper
        If cRetField2.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + ", " + cRetField2.ToString.Trim.ToUpper
        End If
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper
        cSql = cSql.ToString + " WHERE " + cFieldName.ToString.Trim + " = " + CStr(nSearchID)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        cName = ""
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            If IsDBNull(dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField1.ToString.Trim.ToUpper)) = False Then
                cName = dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField1.ToString.Trim.ToUpper)
            End If

            If cRetField2.ToString.Trim.Length > 0 Then
                If IsDBNull(dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField2.ToString.Trim.ToUpper)) = False Then
                    cName = cName & ", " & dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField2.ToString.Trim.ToUpper)
                End If
            End If
        Next

        dSet.Dispose()

        Return cName.ToString.Trim

    End Function

    ''' <summary>
    ''' Looks up rows matching a numeric key and a text key together, and returns the trimmed value
    ''' of cRetField. When several rows match, the last non-null value wins. The result is an empty
    ''' string when none match or the user cancels.
    ''' </summary>
    Public Function ReturnStrSch64(cTableName As String, cFieldName As String, cFieldName2 As String, nSearchID As Int64, cSearch As String, cRetField As String) As String
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim cName As String
        Dim x As Integer

        cFieldName = cFieldName.ToString.Trim.ToUpper
        cSql = "SELECT " + cFieldName.ToString + ", " + cFieldName2.ToString.Trim.ToUpper + ", " + cRetField.ToString.Trim.ToUpper
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper
        ' The numeric condition is written unquoted through CStr. The text condition goes through
        ' PrepareStr. Both conditions must hold.
        cSql = cSql.ToString + " WHERE " + cFieldName.ToString.Trim + " = " + CStr(nSearchID) + " AND " +
            cFieldName2.ToString.Trim.ToUpper + " = " + PrepareStr(cSearch.ToString)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        cName = ""
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            If IsDBNull(dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField.ToString.Trim.ToUpper)) = False Then
                cName = dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField.ToString.Trim.ToUpper)
            End If
        Next

        dSet.Dispose()

        Return cName.ToString.Trim

    End Function

    ''' <summary>
    ''' Returns one field as a Double for the row whose text key matches. With several matching rows
    ''' the last non-null value wins. The result is 0 when no row matches, every value is null, or
    ''' the user cancels.
    ''' </summary>
    Public Function ReturnDoubleFromStringSch(cTableName As String, cFieldName As String, cSearchData As String, cRetField1 As String) As Double
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim nValue As Double
        Dim x As Integer

        nValue = 0.0
        cFieldName = cFieldName.ToString.Trim.ToUpper
        cSql = "SELECT " + cFieldName.ToString + ", " + cRetField1.ToString.Trim.ToUpper
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper
        cSql = cSql.ToString + " WHERE " + cFieldName.ToString.Trim + " = " + PrepareStr(cSearchData.ToString)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            If IsDBNull(dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField1.ToString.Trim.ToUpper)) = False Then
                ' The late-bound conversion from the column value to Double throws if the column
                ' holds text that is not numeric.
                nValue = dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField1.ToString.Trim.ToUpper)
            End If
        Next

        dSet.Dispose()

        Return nValue

    End Function

    ''' <summary>
    ''' Numeric-key form of ReturnDoubleFromStringSch. The key is written unquoted through CStr, and
    ''' the result is 0 when no value is found.
    ''' </summary>
    Public Function ReturnDoubleFromInt64Sch(cTableName As String, cFieldName As String, nSearchData As Int64, cRetField1 As String) As Double
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim nValue As Double
        Dim x As Integer

        nValue = 0.0
        cFieldName = cFieldName.ToString.Trim.ToUpper
        cSql = "SELECT " + cFieldName.ToString + ", " + cRetField1.ToString.Trim.ToUpper
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper
        cSql = cSql.ToString + " WHERE " + cFieldName.ToString.Trim + " = " + CStr(nSearchData)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            If IsDBNull(dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField1.ToString.Trim.ToUpper)) = False Then
                nValue = dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField1.ToString.Trim.ToUpper)
            End If
        Next

        dSet.Dispose()

        Return nValue

    End Function

    ''' <summary>
    ''' Totals the fee amount, GST and PST of every FEES row for one transaction type and number.
    ''' The totals go into elements 1, 2 and 3 of the caller's array, which must have an upper bound
    ''' of at least 3. The same array object is returned, already changed in place. Element 0 is
    ''' left as it was.
    ''' </summary>
    Public Function ReturnFeeTotalByTrans(nTrans As Double, cTransType As String, aArray As Array) As Array
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer

        ' The totals are reset before the query, so a cancelled query returns 0, 0, 0 instead of
        ' the caller's old values.
        For x = 1 To 3
            aArray(x) = 0
        Next
        ' The type is trimmed and upper-cased before matching. nTrans is a Double, and CStr writes
        ' a whole value such as 1234 as "1234".
        cSql = "SELECT TRANSTYPE, TRANSNO, GST, PST, FEEAMOUNT FROM FEES WHERE TRANSTYPE = " +
            PrepareStr(cTransType.ToString.Trim.ToUpper) + " AND TRANSNO = " + CStr(nTrans)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "FEES")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Processing Fees Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("FEES") Then dSet.Tables.Add("FEES")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("FEES").Rows.Count - 1
            ' The late-bound += on the array elements adds each row's value. Two rows with fee
            ' amounts 10 and 5.5 leave element 1 at 15.5.
            aArray(1) += dSet.Tables("FEES").Rows(x).Item("FEEAMOUNT")
            aArray(2) += dSet.Tables("FEES").Rows(x).Item("GST")
            aArray(3) += dSet.Tables("FEES").Rows(x).Item("PST")
        Next

        dSet.Dispose()

        Return aArray

    End Function

    ''' <summary>
    ''' Returns "first last" for the STAFF row whose ID matches. The ID is trimmed, upper-cased and
    ''' passed through FillInSpace with 20 before the lookup. The result is an empty string when
    ''' there is no match.
    ''' </summary>
    Public Function ReturnEmployeeFIrstLastName(cEmpId As String) As String
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim cName As String
        Dim x As Integer

        cEmpId = cEmpId.ToString.Trim.ToUpper
        cEmpId = FillInSpace(cEmpId.ToString, 20)

        cSql = "SELECT ID, FIRSTNAME, LASTNAME FROM STAFF WHERE ID = " + PrepareStr(cEmpId.ToString)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "STAFF")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Employee Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("STAFF") Then dSet.Tables.Add("STAFF")
                End If

            End Try

        End While
        cName = ""
        For x = 0 To dSet.Tables("STAFF").Rows.Count - 1
            ' ToString turns a null name part into "". With an empty first name and a last name of
            ' "X", the row gives " X", and the final Trim returns "X". With several rows the last
            ' one wins.
            cName = dSet.Tables("STAFF").Rows(x).Item("FIRSTNAME").ToString.Trim + " " + dSet.Tables("STAFF").Rows(x).Item("LASTNAME").ToString.Trim
        Next

        dSet.Dispose()

        Return cName.ToString.Trim

    End Function

    ''' <summary>
    ''' True when the customer has at least one WORDER row whose INVOICE is 0. The customer code is
    ''' upper-cased and passed through FillInSpace with 20 before the match. A cancelled query
    ''' returns False.
    ''' </summary>
    Public Function CheckIfCustomerWOExists(cCust As String) As Boolean
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim iCtr As Integer = 0
        Dim lExists As Boolean

        cCust = cCust.ToString.Trim.ToUpper
        cCust = FillInSpace(cCust.ToString, 20)
        cSql = "SELECT CUST_ID, INVOICE FROM WORDER WHERE CUST_ID = " + PrepareStr(cCust.ToString) + " AND INVOICE = 0"

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "WORDER")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("WORDER") Then dSet.Tables.Add("WORDER")
                End If

            End Try

        End While
        ' Counting every row only gives the row count, so the test below is the same as checking
        ' that at least one row came back.
        For x = 0 To dSet.Tables("WORDER").Rows.Count - 1
            iCtr += 1
        Next

        If iCtr >= 1 Then
            lExists = True
        Else
            lExists = False
        End If

        dSet.Dispose()

        Return lExists

    End Function

    ''' <summary>
    ''' Finds the newest TRUCK row for a customer that matches every non-blank criterion, and
    ''' returns its TRUCKID, or 0 when none match. Blank criteria are left out of the WHERE. The
    ''' customer filter is always applied.
    ''' </summary>
    Public Function ValidateCustomerVehicle(cCust As String, cVin As String, cPlate As String, cReg As String, cSix As String, cUnitNo As String) As Int64
        Dim nTruckId As Int64 = 0
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer

        cCust = cCust.ToString.Trim.ToUpper
        cCust = FillInSpace(cCust.ToString, 20)
        ' Each supplied value is trimmed, upper-cased and passed through FillInSpace before it is
        ' compared: 20 for the customer and VIN, 15 for plate, registration and unit number, and 8
        ' for SIXID.
        cSql = "SELECT TRUCKID, CUST_ID, UNITNO, PLATENO, REGNO, VEH_ID, SIXID FROM TRUCK WHERE CUST_ID = " + PrepareStr(cCust.ToString)
        If cVin.ToString.Trim.Length > 0 Then
            cVin = cVin.ToString.Trim.ToUpper
            cVin = FillInSpace(cVin.ToString, 20)
            cSql = cSql.ToString + " AND VEH_ID = " + PrepareStr(cVin.ToString)
        End If
        If cPlate.ToString.Trim.Length > 0 Then
            cPlate = cPlate.ToString.Trim.ToUpper
            cPlate = FillInSpace(cPlate.ToString, 15)
            cSql = cSql.ToString + " AND PLATENO = " + PrepareStr(cPlate.ToString)
        End If
        If cReg.ToString.Trim.Length > 0 Then
            cReg = cReg.ToString.Trim.ToUpper
            cReg = FillInSpace(cReg.ToString, 15)
            cSql = cSql.ToString + " AND REGNO = " + PrepareStr(cReg.ToString)
        End If
        If cSix.ToString.Trim.Length > 0 Then
            cSix = cSix.ToString.Trim.ToUpper
            cSix = FillInSpace(cSix.ToString, 8)
            cSql = cSql.ToString + " AND SIXID = " + PrepareStr(cSix.ToString)
        End If
        If cUnitNo.ToString.Trim.Length > 0 Then
            cUnitNo = cUnitNo.ToString.Trim.ToUpper
            cUnitNo = FillInSpace(cUnitNo.ToString, 15)
            cSql = cSql.ToString + " AND UNITNO = " + PrepareStr(cUnitNo.ToString)

        End If
        ' Rows come back newest INVDATE first, and the loop below reads only the first one, so the
        ' most recent match wins.
        cSql = cSql.ToString + " ORDER BY INVDATE DESC"

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "TRUCK")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vehicle (Truck) Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("TRUCK") Then dSet.Tables.Add("TRUCK")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("TRUCK").Rows.Count - 1
            nTruckId = dSet.Tables("TRUCK").Rows(x).Item("TRUCKID")
            Exit For
        Next

        dSet.Dispose()

        Return nTruckId

    End Function


    ''' <summary>
    ''' Finds the newest INVOICE row matching every non-blank vehicle criterion, over all customers,
    ''' and returns its invoice number, or 0. Callers need at least one non-blank criterion, because
    ''' the WHERE keyword is always written.
    ''' </summary>
    Public Function ValidateCustomerInvoiceVehicle(cVin As String, cPlate As String, cReg As String, cSix As String) As Int64
        Dim nInvoice As Int64 = 0
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim lAdded As Boolean = False

        cSql = "SELECT INVOICE, CUST_ID, UNITNO, PLATENO, REGNO, VEH_ID, SIXID FROM INVOICE WHERE "

        If cVin.ToString.Trim.Length > 0 Then
            cVin = cVin.ToString.Trim.ToUpper
            cVin = FillInSpace(cVin.ToString, 20)
            cSql = cSql.ToString + "VEH_ID = " + PrepareStr(cVin.ToString)
            lAdded = True
        End If
        If cPlate.ToString.Trim.Length > 0 Then
            cPlate = cPlate.ToString.Trim.ToUpper
            cPlate = FillInSpace(cPlate.ToString, 15)
            ' lAdded records whether a condition is already written, so " AND " goes only between
            ' conditions. SIXID is last, so it does not need to set lAdded.
            If lAdded Then
                cSql = cSql.ToString + " AND "
            End If
            cSql = cSql.ToString + "PLATENO = " + PrepareStr(cPlate.ToString)
            lAdded = True
        End If
        If cReg.ToString.Trim.Length > 0 Then
            cReg = cReg.ToString.Trim.ToUpper
            cReg = FillInSpace(cReg.ToString, 15)
            If lAdded Then
                cSql = cSql.ToString + " AND "
            End If
            cSql = cSql.ToString + "REGNO = " + PrepareStr(cReg.ToString)
            lAdded = True
        End If
        If cSix.ToString.Trim.Length > 0 Then
            cSix = cSix.ToString.Trim.ToUpper
            cSix = FillInSpace(cSix.ToString, 8)
            If lAdded Then
                cSql = cSql.ToString + " AND "
            End If
            cSql = cSql.ToString + "SIXID = " + PrepareStr(cSix.ToString)
        End If
        cSql = cSql.ToString + " ORDER BY INVDATE DESC"

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "INVOICE")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vehicle (Truck) Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("INVOICE") Then dSet.Tables.Add("INVOICE")
                End If

            End Try

        End While
        ' Only the first row is read. Because of the INVDATE DESC order, that is the newest
        ' matching invoice.
        For x = 0 To dSet.Tables("INVOICE").Rows.Count - 1
            nInvoice = dSet.Tables("INVOICE").Rows(x).Item("INVOICE")
            Exit For
        Next

        dSet.Dispose()

        Return nInvoice

    End Function

    ''' <summary>
    ''' Builds a TRUCK query from up to three field names and values, and returns the TRUCKID of the
    ''' last row that comes back, or 0. A field with a blank name is left out of both the select
    ''' list and the WHERE. A field with a name but a blank value is selected but not filtered on.
    ''' TRUCKID must be among the named fields, or reading it below throws.
    ''' </summary>
    Public Function SearchForTruckId(cField1 As String, cField2 As String, cField3 As String, cData1 As String, cData2 As String, cData3 As String) As Int64
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim nTruckId As Int64 = 0
        Dim x As Integer
        Dim lAdded1 As Boolean = False
        Dim lAdded2 As Boolean = False

        cField1 = cField1.ToString.Trim.ToUpper
        cField2 = cField2.ToString.Trim.ToUpper
        cField3 = cField3.ToString.Trim.ToUpper

        cSql = "SELECT "
        If cField1.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + cField1.ToString
            lAdded1 = True
        End If
        If cField2.ToString.Trim.Length > 0 Then
            If lAdded1 Then
                cSql = cSql.ToString + ", " + cField2.ToString
            Else
                cSql = cSql.ToString + cField2.ToString
            End If
            lAdded1 = True
        End If
        If cField3.ToString.Trim.Length > 0 Then
            If lAdded1 Then
                cSql = cSql.ToString + ", " + cField3.ToString
            Else
                cSql = cSql.ToString + cField3.ToString.Trim.ToUpper
            End If
        End If
        cSql = cSql.ToString + " FROM TRUCK"

        ' Field names are upper-cased, but the values go to PrepareStr exactly as given, with no
        ' trimming, upper-casing or padding. Callers must pass values in stored form.
        If cField1.ToString.Trim.Length > 0 And cData1.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + " WHERE " + cField1.ToString + " = " + PrepareStr(cData1.ToString)
            lAdded2 = True
        End If
        If cField2.ToString.Trim.Length > 0 And cData2.ToString.Trim.Length > 0 Then
            If lAdded2 = False Then
                cSql = cSql.ToString + " WHERE " + cField2.ToString + " = " + PrepareStr(cData2.ToString)
            Else
                cSql = cSql.ToString + " AND " + cField2.ToString + " = " + PrepareStr(cData2.ToString)
            End If
            lAdded2 = True
        End If
        If cField3.ToString.Trim.Length > 0 And cData3.ToString.Trim.Length > 0 Then
            If lAdded2 = False Then
                cSql = cSql.ToString + " WHERE " + cField3.ToString + " = " + PrepareStr(cData3.ToString)
            Else
                cSql = cSql.ToString + " AND " + cField3.ToString + " = " + PrepareStr(cData3.ToString)
            End If
        End If

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "TRUCK")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vehicle Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("TRUCK") Then dSet.Tables.Add("TRUCK")
                End If

            End Try

        End While
        ' There is no ORDER BY and no Exit For, so with several matches the last row in the
        ' returned order wins.
        For x = 0 To dSet.Tables("TRUCK").Rows.Count - 1
            nTruckId = dSet.Tables("TRUCK").Rows(x).Item("TRUCKID")
        Next

        dSet.Dispose()

        Return nTruckId
    End Function

    ''' <summary>
    ''' True when at least one row in cTableName matches every supplied field and value pair. It
    ''' builds its query the same way as SearchForTruckId. When no pair has both a name and a value
    ''' there is no WHERE at all, so any row in the table makes the result True. At least one field
    ''' name is needed for a valid select list.
    ''' </summary>
    Public Function CheckIfRecordExists(cTableName As String, cField1 As String, cField2 As String, cField3 As String, cData1 As String, cData2 As String, cData3 As String) As Boolean
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim iCtr As Integer = 0
        Dim lExists As Boolean
        Dim lAdded1 As Boolean = False
        Dim lAdded2 As Boolean = False

        cField1 = cField1.ToString.Trim.ToUpper
        cField2 = cField2.ToString.Trim.ToUpper
        cField3 = cField3.ToString.Trim.ToUpper

        cSql = "SELECT "
        If cField1.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + cField1.ToString
            lAdded1 = True
        End If
        If cField2.ToString.Trim.Length > 0 Then
            If lAdded1 Then
                cSql = cSql.ToString + ", " + cField2.ToString
            Else
                cSql = cSql.ToString + cField2.ToString
            End If
            lAdded1 = True
        End If
        If cField3.ToString.Trim.Length > 0 Then
            If lAdded1 Then
                cSql = cSql.ToString + ", " + cField3.ToString
            Else
                cSql = cSql.ToString + cField3.ToString.Trim.ToUpper
            End If
        End If
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper

        If cField1.ToString.Trim.Length > 0 And cData1.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + " WHERE " + cField1.ToString + " = " + PrepareStr(cData1.ToString)
            lAdded2 = True
        End If
        If cField2.ToString.Trim.Length > 0 And cData2.ToString.Trim.Length > 0 Then
            If lAdded2 = False Then
                cSql = cSql.ToString + " WHERE " + cField2.ToString + " = " + PrepareStr(cData2.ToString)
            Else
                cSql = cSql.ToString + " AND " + cField2.ToString + " = " + PrepareStr(cData2.ToString)
            End If
            lAdded2 = True
        End If
        If cField3.ToString.Trim.Length > 0 And cData3.ToString.Trim.Length > 0 Then
            If lAdded2 = False Then
                cSql = cSql.ToString + " WHERE " + cField3.ToString + " = " + PrepareStr(cData3.ToString)
            Else
                cSql = cSql.ToString + " AND " + cField3.ToString + " = " + PrepareStr(cData3.ToString)
            End If
        End If

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        ' Counting stops at two rows, and only "one or more" matters below.
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            iCtr += 1
            If iCtr >= 2 Then
                Exit For
            End If
        Next

        If iCtr >= 1 Then
            lExists = True
        Else
            lExists = False
        End If

        dSet.Dispose()

        Return lExists

    End Function

    ''' <summary>
    ''' True when cTableName has a row whose cField equals nData. The WHERE is added only when nData
    ''' is above 0. With 0 or a negative value, any row in the table makes the result True.
    ''' </summary>
    Public Function CheckIfRecordExistsInt64(cTableName As String, cField As String, nData As Int64) As Boolean
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim iCtr As Integer = 0
        Dim lExists As Boolean

        cField = cField.ToString.Trim.ToUpper
        cSql = "SELECT "
        If cField.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + cField.ToString
        End If
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper
        If cField.ToString.Trim.Length > 0 And nData > 0 Then
            cSql = cSql.ToString + " WHERE " + cField.ToString + " = " + CStr(nData)
        End If

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            iCtr += 1
            If iCtr >= 2 Then
                Exit For
            End If
        Next

        If iCtr >= 1 Then
            lExists = True
        Else
            lExists = False
        End If

        dSet.Dispose()

        Return lExists

    End Function

    ''' <summary>
    ''' Works like ReturnNameOrDecription, but it also signals existence. When a row matches and the
    ''' built text trims to empty, the search value itself is returned. For example, a search for
    ''' "ABC" with a null first field returns "ABC". The result is an empty string only when no row
    ''' matched.
    ''' </summary>
    Public Function ValidateIDReturnNameOrDecription(cTableName As String, cFieldName As String, cSearchData As String, cRetField1 As String, cRetField2 As String) As String
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim cName As String
        Dim x As Integer
        Dim lIDExists As Boolean

        cFieldName = cFieldName.ToString.Trim.ToUpper
        cSql = "SELECT " + cFieldName.ToString + ", " + cRetField1.ToString.Trim.ToUpper
        If cRetField2.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + ", " + cRetField2.ToString.Trim.ToUpper
        End If
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper
        cSql = cSql.ToString + " WHERE " + cFieldName.ToString.Trim + " = " + PrepareStr(cSearchData.ToString)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        lIDExists = False
        cName = ""
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            ' ToString turns a null first field into "" rather than skipping it, so each row
            ' overwrites cName. The last row wins.
            cName = dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField1.ToString.Trim.ToUpper).ToString.Trim
            If cRetField2.ToString.Trim.Length > 0 Then
                cName = cName.ToString + ", " & dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField2.ToString.Trim.ToUpper)
            End If
            lIDExists = True
        Next
        If lIDExists Then
            ' When a second field is requested, ", " is always added, so the text trims to at
            ' least "," and this fallback to the search value cannot fire.
            If cName.ToString.Trim.Length = 0 Then
                cName = cSearchData.ToString
            Else
                cName = cName.ToString
            End If
        End If

        dSet.Dispose()

        Return cName.ToString.Trim

    End Function

    ''' <summary>
    ''' True when a PAYABLE row with the same vendor and invoice number belongs to some other
    ''' payable. If nPayId is above 0, rows with that PAYID are ignored, so a record being edited
    ''' does not count against itself. If nPayId is 0 or less, any match returns True. Example:
    ''' nPayId 5 with matching rows 5 and 7 returns True, and with only row 5 it returns False.
    ''' </summary>
    Public Function CheckIPayableExists(cVendor As String, cInv As String, nPayId As Int64) As Boolean
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim lFalse As Boolean = False

        ' The vendor is only trimmed, while the invoice number is also upper-cased. Both are
        ' passed through FillInSpace with 20 before matching.
        cVendor = cVendor.ToString.Trim
        cVendor = FillInSpace(cVendor.ToString, 20)
        cInv = cInv.ToString.Trim.ToUpper
        cInv = FillInSpace(cInv.ToString, 20)
        cSql = "SELECT VENDOR, INVOICENUM, PAYID FROM PAYABLE WHERE INVOICENUM = " + PrepareStr(cInv.ToString) + " AND VENDOR = " + PrepareStr(cVendor.ToString)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "PAYABLE")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payable Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("PAYABLE") Then dSet.Tables.Add("PAYABLE")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("PAYABLE").Rows.Count - 1
            If nPayId > 0 Then
                ' The late-bound comparison treats PAYID as a number. A null PAYID would make this
                ' comparison fail.
                If Not nPayId = dSet.Tables("PAYABLE").Rows(x).Item("PAYID") Then
                    lFalse = True
                End If
            Else
                lFalse = True
            End If
        Next

        dSet.Dispose()

        Return lFalse

    End Function

    ''' <summary>
    ''' Same duplicate rule as CheckIPayableExists, for the user work-order number in WORDER. Rows
    ''' whose ORDERNUM equals nWO are ignored when nWO is above 0. The value is trimmed but not
    ''' upper-cased, then passed through FillInSpace with 15.
    ''' </summary>
    Public Function CheckIfUserWOExistsInWO(cUserWo As String, nWO As Int64) As Boolean
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim lFalse As Boolean = False

        cUserWo = cUserWo.ToString.Trim
        cUserWo = FillInSpace(cUserWo.ToString, 15)
        cSql = "SELECT USERWO, ORDERNUM FROM WORDER WHERE USERWO = " + PrepareStr(cUserWo.ToString)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "WORDER")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("WORDER") Then dSet.Tables.Add("WORDER")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("WORDER").Rows.Count - 1
            If nWO > 0 Then
                If Not nWO = dSet.Tables("WORDER").Rows(x).Item("ORDERNUM") Then
                    lFalse = True
                End If
            Else
                lFalse = True
            End If
        Next

        dSet.Dispose()

        Return lFalse

    End Function

    ''' <summary>
    ''' Same duplicate rule for the user work-order number in INVOICE. Rows for invoice nInvoice
    ''' itself are ignored when it is above 0, and any match counts when it is 0 or less.
    ''' </summary>
    Public Function CheckIfUserWOExistsInInvoice(cUserWo As String, nInvoice As Int64) As Boolean
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim lFalse As Boolean = False

        cUserWo = cUserWo.ToString.Trim
        cUserWo = FillInSpace(cUserWo.ToString, 15)
        cSql = "SELECT INVOICE, USERWO FROM INVOICE WHERE USERWO = " + PrepareStr(cUserWo.ToString)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "INVOICE")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("INVOICE") Then dSet.Tables.Add("INVOICE")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("INVOICE").Rows.Count - 1
            If nInvoice > 0 Then
                If Not nInvoice = dSet.Tables("INVOICE").Rows(x).Item("INVOICE") Then
                    lFalse = True
                End If
            Else
                lFalse = True
            End If
        Next

        dSet.Dispose()

        Return lFalse

    End Function

    ''' <summary>
    ''' Deletes the cTableName rows that match every field and value pair where both name and value
    ''' are non-blank. The result is False only when the user cancels the error prompt. At least one
    ''' pair must be complete, because the statement always ends with WHERE and would otherwise have
    ''' no condition after it.
    ''' </summary>
    Public Function DeleteStringRecordFromTable(cTableName As String, cField1 As String, cField2 As String, cField3 As String, cData1 As String, cData2 As String, cData3 As String) As Boolean

        Dim lOK As Boolean = True
        Dim lAdded As Boolean = False
        Dim cSql As String

        cField1 = cField1.ToString.Trim.ToUpper
        cField2 = cField2.ToString.Trim.ToUpper
        cField3 = cField3.ToString.Trim.ToUpper

        cSql = "DELETE FROM " + cTableName.ToString.Trim.ToUpper + " WHERE "
        If cField1.ToString.Trim.Length > 0 And cData1.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + cField1.ToString.Trim.ToUpper + " = " + PrepareStr(cData1.ToString)
            lAdded = True
        End If
        If cField2.ToString.Trim.Length > 0 And cData2.ToString.Trim.Length > 0 Then
            If lAdded Then
                ' The double space after AND and the leading space when an earlier pair was
                ' skipped are both harmless in the SQL text.
                cSql = cSql.ToString + " AND  " + cField2.ToString.Trim.ToUpper + " = " + PrepareStr(cData2.ToString)
            Else
                cSql = cSql.ToString + " " + cField2.ToString.Trim.ToUpper + " = " + PrepareStr(cData2.ToString)
            End If
            lAdded = True
        End If
        If cField3.ToString.Trim.Length > 0 And cData3.ToString.Trim.Length > 0 Then
            If lAdded Then
                cSql = cSql.ToString + " AND  " + cField3.ToString.Trim.ToUpper + " = " + PrepareStr(cData3.ToString)
            Else
                cSql = cSql.ToString + " " + cField3.ToString.Trim.ToUpper + " = " + PrepareStr(cData3.ToString)
            End If
        End If


        ' Same Retry/Cancel loop as PostOffset. Only Cancel returns False; success returns True.
        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.DeleteCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.DeleteCommand.ExecuteNonQuery()
                lOK = False

                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Return False
                End If

            End Try

        End While

        Return True

    End Function

    ''' <summary>
    ''' Deletes the rows where cField equals nData. With a blank field name or nData of 0, nothing
    ''' is deleted and the result is still True. Negative values do run the delete.
    ''' </summary>
    Public Function DeleteInt64RecordFromTable(cTableName As String, cField As String, nData As Int64) As Boolean
        Dim lOK As Boolean
        Dim cSql As String

        ' lOK starts False, so the retry loop runs only when this guard passes.
        If cField.ToString.Trim.Length > 0 And Not nData = 0 Then
            lOK = True
            cField = cField.ToString.Trim.ToUpper
            cSql = "DELETE FROM " + cTableName.ToString.Trim.ToUpper + " WHERE " + cField.ToString + " = " + CStr(nData)

            While lOK

                Try
                    Dim iAdapter As New VistaDBDataAdapter()

                    iAdapter.DeleteCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                    iAdapter.DeleteCommand.ExecuteNonQuery()
                    lOK = False

                    iAdapter.Dispose()

                Catch ex As Exception

                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        Return False
                    End If

                End Try

            End While
        End If


        Return True

    End Function

    ''' <summary>
    ''' Returns the invoice date of invoice nInv as text in the short form: abbreviated month,
    ''' two-digit day, four-digit year. Format uses the current culture for the month name. The
    ''' result is an empty string when there is no row, the date is null, or the user cancels.
    ''' </summary>
    Public Function ReturnInvoiceDateFromInvoice(nInv As Int64) As String

        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim cData As String = ""

        cSql = "SELECT INVOICE, INVDATE FROM INVOICE WHERE INVOICE = " + CStr(nInv)
        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "INVOICE")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("INVOICE") Then dSet.Tables.Add("INVOICE")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("INVOICE").Rows.Count - 1
            If IsDBNull(dSet.Tables("INVOICE").Rows(x).Item("INVDATE")) = False Then
                cData = Format(dSet.Tables("INVOICE").Rows(x).Item("INVDATE"), "MMM dd, yyyy")
            End If
        Next

        dSet.Dispose()

        Return cData.ToString.Trim

    End Function

    ''' <summary>
    ''' Splits a customer's outstanding balance on closed, non-void invoices with STATUS 'DUE ' into
    ''' age buckets by invoice date. Element 1 holds up to 30 days, 2 holds 31 to 60, 3 holds 61 to
    ''' 90, and 4 holds anything older. The caller's array needs an upper bound of at least 4 and is
    ''' changed in place and returned.
    ''' </summary>
    Public Function GetCustomerAgingAmount(aTot As Array, cCustCode As String, lBadDebt As Boolean) As Array
        Dim nAmount As Double
        Dim dPDate, dToday As Date
        Dim x As Integer
        Dim lIsItADD As Boolean


        dToday = Now.Date
        For x = 1 To 4
            aTot(x) = 0
        Next

        cCustCode = cCustCode.ToString.Trim.ToUpper
        ' A code of 20 characters or more is used as given. Shorter codes are passed through
        ' FillInSpace with 20. An empty code stays empty.
        If cCustCode.ToString.Length > 0 Then
            If cCustCode.ToString.Length < 20 Then
                cCustCode = FillInSpace(cCustCode.ToString, 20)
            End If
        End If

        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql, cData As String

        cData = "CUST_ID, INVOICE, INVDATE, INVSTAT, STATUS, OUTSTAND, AMT_PAID, BADDEBT, VOID"
        ' 'DUE ' is matched with its trailing space, and INVSTAT must be 'CLOSED'.
        cSql = "SELECT " + cData.ToString + " FROM INVOICE WHERE STATUS = 'DUE ' AND " +
            "CUST_ID = " + PrepareStr(cCustCode.ToString) + " AND INVSTAT = 'CLOSED' AND VOID = False"

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "INVOICE")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("INVOICE") Then dSet.Tables.Add("INVOICE")
                End If

            End Try

        End While

        For x = 0 To dSet.Tables("INVOICE").Rows.Count - 1
            dPDate = Now.Date
            nAmount = 0.0
            lIsItADD = True

            ' When lBadDebt is True every invoice counts. Otherwise a bad-debt invoice leaves
            ' nAmount at 0, and the small-amount test below skips it.
            If lBadDebt Then
                nAmount = dSet.Tables("INVOICE").Rows(x).Item("OUTSTAND")
            ElseIf dSet.Tables("INVOICE").Rows(x).Item("BADDEBT") = False Then
                nAmount = dSet.Tables("INVOICE").Rows(x).Item("OUTSTAND")
            End If
            ' A null invoice date keeps today's date, so that invoice lands in the up-to-30-days
            ' bucket.
            If IsDBNull(dSet.Tables("INVOICE").Rows(x).Item("INVDATE")) = False Then
                dPDate = CDate(dSet.Tables("INVOICE").Rows(x).Item("INVDATE")).Date
            End If
            nAmount = Math.Round(nAmount, 2)
            ' Amounts are rounded to cents, then anything above -0.05 and up to 0.05 is skipped.
            ' So 0.05 and -0.04 are dropped, while -0.05 and 0.06 are counted.
            If nAmount > -0.05 And nAmount <= 0.05 Then
                lIsItADD = False
            End If
            nAmount = Math.Round(nAmount, 2)
            If nAmount > -0.05 And nAmount <= 0.05 Then
                lIsItADD = False
            End If

            If lIsItADD Then

                dPDate = dPDate.Date
                ' The boundaries use >=, so an invoice exactly 30 days old stays in bucket 1. An
                ' invoice 45 days old fails the 30-day test and passes the 60-day one, so it goes
                ' to bucket 2.
                If dPDate >= DateAdd(DateInterval.Day, -30, dToday.Date) Then
                    aTot(1) += nAmount
                ElseIf dPDate >= DateAdd(DateInterval.Day, -60, dToday.Date) Then
                    aTot(2) += nAmount
                ElseIf dPDate >= DateAdd(DateInterval.Day, -90, dToday.Date) Then
                    aTot(3) += nAmount
                Else
                    aTot(4) += nAmount
                End If
            End If
        Next

        dSet.Dispose()

        Return aTot

    End Function

    ''' <summary>
    ''' True when every PODET row of the PO has COMPLETE set. In that case it also marks the PO
    ''' header and all its detail rows complete through CompletepoStatus. A PO with no detail rows
    ''' counts as complete and is marked. A read error shows a message and returns False without a
    ''' retry.
    ''' </summary>
    Public Function ReturnPOCompleteStatus(nPo As Int64) As Boolean
        Dim lComplete As Boolean = True
        Dim dSet As New DataSet
        Dim cSql, cData As String
        Dim x As Integer

        cData = "PONUM, COMPLETE, TOTAL"
        cSql = "SELECT " + cData.ToString + " FROM " + "PODET" + " WHERE PONUM = " + CStr(nPo)

        Try
            Dim iAdapter As New VistaDBDataAdapter()

            iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
            iAdapter.Fill(dSet, "PODET")
            iAdapter.Dispose()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "PO Detail Database Connection - SQL Error")
            Return False

        End Try

        For x = 0 To dSet.Tables("PODET").Rows.Count - 1
            ' The first incomplete line ends the scan. One open line is enough to keep the PO
            ' open.
            If dSet.Tables("PODET").Rows(x).Item("COMPLETE") = False Then
                lComplete = False
                Exit For
            End If
        Next

        If lComplete Then
            CompletepoStatus(nPo)
        End If

        dSet.Dispose()

        Return lComplete

    End Function

    ''' <summary>
    ''' Adds up the TOTAL of every PODET row of the PO, rounds the sum to cents and writes it to the
    ''' PO header. A PO with no lines gets 0. A read error returns False and nothing is written.
    ''' Otherwise the result is True, even if the write fails, because PostPOTotal reports its own
    ''' errors.
    ''' </summary>
    Public Function UpdatePOTotalAmount(nPo As Int64) As Boolean
        Dim lComplete As Boolean = True
        Dim dSet As New DataSet
        Dim cSql, cData As String
        Dim nAmount As Double
        Dim x As Integer

        cData = "PONUM, COMPLETE, TOTAL"
        cSql = "SELECT " + cData.ToString + " FROM " + "PODET" + " WHERE PONUM = " + CStr(nPo)

        Try
            Dim iAdapter As New VistaDBDataAdapter()

            iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
            iAdapter.Fill(dSet, "PODET")
            iAdapter.Dispose()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "PO Detail Database Connection - SQL Error")
            Return False

        End Try
        nAmount = 0.0
        For x = 0 To dSet.Tables("PODET").Rows.Count - 1
            nAmount += dSet.Tables("PODET").Rows(x).Item("TOTAL")
        Next
        nAmount = Math.Round(nAmount, 2)

        dSet.Dispose()

        PostPOTotal(nPo, nAmount)

        Return lComplete

    End Function

    ''' <summary>
    ''' Writes the total straight into PO.TOTAL for one PONUM. A failure shows a message and is not
    ''' passed back to the caller. The wait cursor is set before and reset after.
    ''' </summary>
    Private Sub PostPOTotal(nPo As Int64, nAmt As Double)

        Cursor.Current = Cursors.Hand

        Try
            Dim iAdapter As New VistaDBDataAdapter()

            ' The amount goes into the SQL through CStr, so it is written in the text form that
            ' CStr produces for the current culture.
            iAdapter.UpdateCommand = New VistaDBCommand("UPDATE PO SET " +
                                                        "TOTAL = " + CStr(nAmt) +
                                                        " WHERE PONUM = " + CStr(nPo), SysVar.TConn)
            iAdapter.UpdateCommand.ExecuteNonQuery()
            iAdapter.Dispose()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "P/O Database Connection - SQL Error")

        End Try

        Cursor.Current = Cursors.Default

    End Sub


    ''' <summary>
    ''' Marks the PO header complete first, then every PODET line of that PO. Both updates share one
    ''' Try: if the header update throws, the lines are not touched. If the line update throws, the
    ''' header stays marked.
    ''' </summary>
    Private Sub CompletepoStatus(nPoNum As Int64)

        Cursor.Current = Cursors.Hand
        Try

            Dim iAdapter As New VistaDBDataAdapter()
            iAdapter.UpdateCommand = New VistaDBCommand("UPDATE PO SET " +
                                                         "COMPLETE = True" +
                                                         " WHERE PONUM = " + CStr(nPoNum), SysVar.TConn)
            iAdapter.UpdateCommand.ExecuteNonQuery()

            Dim jAdapter As New VistaDBDataAdapter()
            jAdapter.UpdateCommand = New VistaDBCommand("UPDATE PODET SET " +
                                                        "COMPLETE = True" +
                                                        " WHERE PONUM = " + CStr(nPoNum), SysVar.TConn)
            jAdapter.UpdateCommand.ExecuteNonQuery()

            jAdapter.Dispose()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "P/O Database Connection - SQL Error")

        End Try

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Recomputes how much of one PO line has been received and stores the result on the PODET row.
    ''' It then re-checks the whole PO through ReturnPOCompleteStatus, and that re-check runs even
    ''' when nPoDetId is 0 or nothing was received. The result is always True.
    ''' </summary>
    Public Function UpdatePOCompleteStatus(nPoNum As Int64, nPoDetId As Int64) As Boolean
        Dim tOrder As IVistaDBTable
        Dim nTotalRec, nQtyOnHand As Int64

        If nPoDetId > 0 Then
            nTotalRec = ReturnTotalPOReceived(nPoDetId)
            ' With a received total of 0 the PODET row is not opened or changed at all, so earlier
            ' QtyRec and QtyOut values stay.
            If nTotalRec <> 0 Then
                tOrder = OpenOneFile("PODET")
                ' The row is found through the PODET_PODETID index with a key written as
                ' "PODETID:" plus the id.
                If tOrder.Find("PODETID:" + CStr(nPoDetId), "PODET_PODETID", False, False) Then

                    If GetInt64Data(tOrder, "Qty") > 0 Then
                        ' Received is capped at the ordered quantity. With Qty 10 and 12 received,
                        ' QtyRec becomes 10, QtyOut 0 and Complete True. With 4 received, QtyRec
                        ' is 4, QtyOut 6 and Complete False.
                        If nTotalRec > GetInt64Data(tOrder, "Qty") Then
                            nTotalRec = GetInt64Data(tOrder, "Qty")
                        End If

                        tOrder.PutInt64("QtyRec", nTotalRec)
                        nQtyOnHand = GetInt64Data(tOrder, "Qty") - nTotalRec
                        If nQtyOnHand <= 0 Then
                            tOrder.PutBoolean("Complete", True)
                            tOrder.PutInt64("QtyOut", 0)
                        Else
                            tOrder.PutBoolean("Complete", False)
                            tOrder.PutInt64("QtyOut", nQtyOnHand)
                        End If
                        tOrder.Post()
                        ' Unlocks the current row after the post. The table is closed and disposed
                        ' below, whether or not the row was found.
                        tOrder.Unlock(tOrder.CurrentRow.RowId)
                    End If
                End If
                tOrder.Close()
                tOrder.Dispose()

            End If
        End If

        ReturnPOCompleteStatus(nPoNum)

        Return True

    End Function

    ''' <summary>
    ''' True when the PARTS row for the part number has COREPART set. The part number is trimmed,
    ''' not upper-cased, and passed through FillInSpace with 20. No match or a read error gives
    ''' False.
    ''' </summary>
    Public Function CheckIfPartACorePart(cPartNo As String) As Boolean
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim lCore As Boolean = False

        cPartNo = cPartNo.ToString.Trim
        cPartNo = FillInSpace(cPartNo.ToString, 20)
        cSql = "SELECT PARTNO, COREPART FROM PARTS WHERE PARTNO = " + PrepareStr(cPartNo.ToString)

        Try
            Dim iAdapter As New VistaDBDataAdapter()

            iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
            iAdapter.Fill(dSet, "PARTS")
            iAdapter.Dispose()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Detail Database Connection - SQL Error")
            Return False

        End Try

        For x = 0 To dSet.Tables("PARTS").Rows.Count - 1
            lCore = dSet.Tables("PARTS").Rows(x).Item("COREPART")

        Next

        dSet.Dispose()

        Return lCore

    End Function

    ''' <summary>
    ''' Sums QTY over the INADJ rows of one PO line whose TYPE is "IN". Under Option Compare Text
    ''' this comparison ignores case. Other types are left out. A read error shows a message and
    ''' returns 0, the same as nothing received.
    ''' </summary>
    Private Function ReturnTotalPOReceived(nPoDetId As Int64) As Int64
        Dim dSet As New DataSet
        Dim cSql, cData As String
        Dim x As Integer
        Dim nReceived As Int64 = 0

        cData = "PODETID, TYPE, QTY"
        cSql = "SELECT " + cData.ToString + " FROM " + "INADJ" + " WHERE PODETID = " + CStr(nPoDetId)

        Try
            Dim iAdapter As New VistaDBDataAdapter()

            iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
            iAdapter.Fill(dSet, "INADJ")
            iAdapter.Dispose()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "PO Detail Database Connection - SQL Error")
            Return 0

        End Try

        For x = 0 To dSet.Tables("INADJ").Rows.Count - 1
            If dSet.Tables("INADJ").Rows(x).Item("TYPE").ToString.Trim = "IN" Then
                nReceived += dSet.Tables("INADJ").Rows(x).Item("QTY")
            End If
        Next
        dSet.Dispose()

        Return nReceived

    End Function

    ''' <summary>
    ''' Returns cRetField from the last row whose cField equals nData, or 0. When nData is 0 or less
    ''' there is no WHERE, so the last row of the whole table is returned. cField must not be blank,
    ''' because the select list would then start with a comma.
    ''' </summary>
    Public Function ReturnInt64ID(cTableName As String, cField As String, nData As Int64, cRetField As String) As Int64
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim nID As Int64 = 0

        cField = cField.ToString.Trim.ToUpper
        cRetField = cRetField.ToString.Trim.ToUpper
        cSql = "SELECT "
        If cField.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + cField.ToString
        End If
        If cRetField.ToString.Trim.Length > 0 Then
            cSql = cSql + ", " + cRetField.ToString.ToUpper
        End If
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper
        If cField.ToString.Trim.Length > 0 And nData > 0 Then
            cSql = cSql.ToString + " WHERE " + cField.ToString + " = " + CStr(nData)
        End If
        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            nID = dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField.ToString.Trim.ToUpper)
        Next

        dSet.Dispose()

        Return nID

    End Function


    ''' <summary>
    ''' Like ReturnInt64ID, but the Int64 search value is turned to text and passed through
    ''' PrepareStr. Its text is never empty, so the WHERE is added whenever cField is not blank. For
    ''' example, 42 is compared as PrepareStr("42").
    ''' </summary>
    Public Function ReturnInt64IDSchString(cTableName As String, cField As String, cSearch As Int64, cRetField As String) As Int64
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim nID As Int64 = 0

        cField = cField.ToString.Trim.ToUpper
        cRetField = cRetField.ToString.Trim.ToUpper
        cSql = "SELECT "
        If cField.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + cField.ToString
        End If
        If cRetField.ToString.Trim.Length > 0 Then
            cSql = cSql + ", " + cRetField.ToString.ToUpper
        End If
        cSql = cSql.ToString + " FROM " + cTableName.ToString.Trim.ToUpper
        If cField.ToString.Trim.Length > 0 And cSearch.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString + " WHERE " + cField.ToString + " = " + PrepareStr(cSearch.ToString)
        End If
        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, cTableName.ToString.Trim.ToUpper)
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cTableName.ToString.Trim.ToUpper + " Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains(cTableName.ToString.Trim.ToUpper) Then dSet.Tables.Add(cTableName.ToString.Trim.ToUpper)
                End If

            End Try

        End While
        For x = 0 To dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows.Count - 1
            nID = dSet.Tables(cTableName.ToString.Trim.ToUpper).Rows(x).Item(cRetField.ToString.Trim.ToUpper)
        Next

        dSet.Dispose()

        Return nID

    End Function

    ''' <summary>
    ''' Returns the PONUM of the first open PODET line for a vendor and part, or 0. Both codes are
    ''' trimmed, upper-cased and passed through FillInSpace with 20. The query has no ORDER BY, so
    ''' which open PO comes first is left to the database.
    ''' </summary>
    Public Function ReturnPONUMByVendorPart(cVendor As String, cPartNo As String) As Int64
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim nPoNum As Int64 = 0

        cVendor = cVendor.ToString.Trim.ToUpper
        cVendor = FillInSpace(cVendor.ToString, 20)
        cPartNo = cPartNo.ToString.Trim.ToUpper
        cPartNo = FillInSpace(cPartNo.ToString, 20)

        cSql = "SELECT PONUM, VENDOR, PARTNO, COMPLETE FROM PODET WHERE COMPLETE = False AND VENDOR = " +
                PrepareStr(cVendor.ToString) + " AND PARTNO = " + PrepareStr(cPartNo.ToString)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "PODET")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "P/O Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("PODET") Then dSet.Tables.Add("PODET")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("PODET").Rows.Count - 1
            nPoNum = dSet.Tables("PODET").Rows(x).Item("PONUM")
            Exit For
        Next

        dSet.Dispose()

        Return nPoNum

    End Function

    ''' <summary>
    ''' Lists the POs linked to one invoice in POINVWO as text. Only POTYPE 'INV  ' rows count, with
    ''' its two trailing spaces. POs 101 and 205 give "101, 205", and no rows give "".
    ''' </summary>
    Public Function ReturnPONumbersByInvoice(nInvoice As Int64) As String
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        Dim cData As String = ""

        ' Every row has the same INVOICE, so this ORDER BY does not set the order of the PO
        ' numbers.
        cSql = "SELECT PONUM, INVOICE, POTYPE FROM POINVWO WHERE INVOICE = " + CStr(nInvoice) + " AND POTYPE = 'INV  ' ORDER BY INVOICE"

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "POINVWO")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "PO Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("POINVWO") Then dSet.Tables.Add("POINVWO")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("POINVWO").Rows.Count - 1
            If cData.ToString.Trim.Length > 0 Then
                ' Str puts a leading space before a positive number, so the Trim keeps the list
                ' tidy.
                cData += ", " + Str(dSet.Tables("POINVWO").Rows(x).Item("PONUM")).ToString.Trim
            Else
                cData += Str(dSet.Tables("POINVWO").Rows(x).Item("PONUM")).ToString.Trim
            End If
        Next

        dSet.Dispose()

        Return cData.ToString.Trim

    End Function

    ''' <summary>
    ''' Reads one column from SYSVALUE as a Boolean. The column name is pasted into the SQL after
    ''' upper-casing. With several rows the last one wins. No rows or a cancelled query give False.
    ''' </summary>
    Public Function ReturnSysValueBoolean(cFieldName As String) As Boolean
        Dim lFound As Boolean = False
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer

        cSql = "SELECT " + cFieldName.ToString.Trim.ToUpper + " FROM SYSVALUE"

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "SYSVALUE")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("SYSVALUE") Then dSet.Tables.Add("SYSVALUE")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("SYSVALUE").Rows.Count - 1
            lFound = dSet.Tables("SYSVALUE").Rows(x).Item(cFieldName.ToString.Trim.ToUpper)

        Next

        dSet.Dispose()

        Return lFound

    End Function

    ''' <summary>
    ''' Reads one SYSVALUE column as trimmed text, with the last row winning. The result is an empty
    ''' string when there are no rows, the query is cancelled, or the value is null, since ToString
    ''' turns a null into "".
    ''' </summary>
    Public Function ReturnSysValueString(cFieldName As String) As String
        Dim cData As String = ""
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer

        cSql = "SELECT " + cFieldName.ToString.Trim.ToUpper + " FROM SYSVALUE"

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "SYSVALUE")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("SYSVALUE") Then dSet.Tables.Add("SYSVALUE")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("SYSVALUE").Rows.Count - 1
            cData = dSet.Tables("SYSVALUE").Rows(x).Item(cFieldName.ToString.Trim.ToUpper).ToString.Trim

        Next

        dSet.Dispose()

        Return cData.ToString

    End Function

    ''' <summary>
    ''' Reads one SYSVALUE column as a Double. The Double is converted to the declared String return
    ''' type, so callers get text, for example "0" when no row is found or the query is cancelled.
    ''' </summary>
    Public Function ReturnSysValueDouble(cFieldName As String) As String
        Dim nData As Double = 0.0
        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer

        cSql = "SELECT " + cFieldName.ToString.Trim.ToUpper + " FROM SYSVALUE"

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "SYSVALUE")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("SYSVALUE") Then dSet.Tables.Add("SYSVALUE")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("SYSVALUE").Rows.Count - 1
            nData = dSet.Tables("SYSVALUE").Rows(x).Item(cFieldName.ToString.Trim.ToUpper)

        Next

        dSet.Dispose()

        Return nData

    End Function

    ''' <summary>
    ''' Fills row 1 of the caller's two-dimensional array with a customer's company, phone and cell
    ''' number, in columns 1 to 3, and returns the same array. Columns 4 and 5 are reset to "" and
    ''' never filled here. The array must reach at least index (1, 5).
    ''' </summary>
    Public Function GetCustomerPrintData(aCust As Array, cCustCode As String) As Array

        aCust(1, 1) = ""
        aCust(1, 2) = ""
        aCust(1, 3) = ""
        aCust(1, 4) = ""
        aCust(1, 5) = ""

        cCustCode = cCustCode.ToString.Trim.ToUpper
        ' A code of 20 characters or more is used as given. Shorter codes are passed through
        ' FillInSpace with 20, the same as in GetCustomerAgingAmount.
        If cCustCode.ToString.Length > 0 Then
            If cCustCode.ToString.Length < 20 Then
                cCustCode = FillInSpace(cCustCode.ToString, 20)
            End If
        End If

        Dim lOK As Boolean = True
        Dim dSet As New DataSet
        Dim cSql As String
        Dim x As Integer
        cSql = "SELECT CUST_ID, COMPANY, PHONE, CELLNO FROM CUSTOMER WHERE CUST_ID = " + PrepareStr(cCustCode.ToString)

        While lOK

            Try
                Dim iAdapter As New VistaDBDataAdapter()

                iAdapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                iAdapter.Fill(dSet, "CUSTOMER")
                lOK = False
                iAdapter.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not dSet.Tables.Contains("CUSTOMER") Then dSet.Tables.Add("CUSTOMER")
                End If

            End Try

        End While
        For x = 0 To dSet.Tables("CUSTOMER").Rows.Count - 1
            ' ToString turns null columns into "". If several rows share the code, the last one
            ' wins.
            aCust(1, 1) = dSet.Tables("CUSTOMER").Rows(x).Item("COMPANY").ToString.Trim
            aCust(1, 2) = dSet.Tables("CUSTOMER").Rows(x).Item("PHONE").ToString.Trim
            aCust(1, 3) = dSet.Tables("CUSTOMER").Rows(x).Item("CELLNO").ToString.Trim
        Next

        dSet.Dispose()

        Return aCust

    End Function

End Module
