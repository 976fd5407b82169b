Option Strict Off
Option Explicit On

Imports VistaDB.Provider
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
                MsgBox(cTable.ToString.Trim() + " Table Not Yet Coded for CloseDatabase Function.", MsgBoxStyle.Critical, "Close Database")

        End Select

        ' This runs on every call, including the unknown-table branch.
        GC.Collect()

    End Sub

    '==============================================================
    ' Open the table where record is stored.
    '==============================================================
    Public Function CheckIfRecordExists(ByVal cTable As String, ByVal pField As String, ByVal cField As String, _
                                        ByVal cVar As String, ByVal nVar As String, ByVal [cDate] As String, ByVal cVal As String) As Boolean
        Dim rc As Boolean
        Dim [cStr] As String
        Dim sSql As String
        Dim RecCount As Int64
        Dim dtLook As New DataTable

        rc = False
        cTable = UCase(cTable)
        Select Case cTable

            Case "CUSTOMER"
                ' The match is on CUST_ID after trimming and upper-casing. Any returned row counts
                ' as existing.
                [cStr] = nVar.ToString.Trim.ToUpper

                ' The table name is joined into the SQL text, while the key goes in as a
                ' parameter.
                sSql = "SELECT * FROM " + cTable + " WHERE CUST_ID = @CUST_ID"
                Dim daCustId As New VistaDBDataAdapter(sSql, TConn)
                daCustId.SelectCommand.Parameters.AddWithValue("@CUST_ID", [cStr])
                daCustId.Fill(dtLook)

                RecCount = dtLook.Rows.Count
                If RecCount > 0 Then
                    rc = True
                End If

                daCustId.Dispose()

            Case "EMPLOYEE"
                [cStr] = nVar.Trim.ToUpper

                sSql = "SELECT * FROM " + cTable + " WHERE EMP_ID = @EMP_ID"
                Dim daEmpId As New VistaDBDataAdapter(sSql, TConn)
                daEmpId.SelectCommand.Parameters.AddWithValue("@EMP_ID", [cStr])
                daEmpId.Fill(dtLook)

                RecCount = dtLook.Rows.Count
                If RecCount > 0 Then
                    rc = True
                End If

                daEmpId.Dispose()
            Case Else
                MsgBox(cTable.ToString.Trim() + " Table Not Yet Coded for CheckifRecordExists Function.", MsgBoxStyle.Critical, "Check If Record Exists")

        End Select

        ' Stays False when nothing matches or the table name is not handled.
        CheckIfRecordExists = rc

    End Function
    '==============================================================
    ' Open the table where record is stored.
    '==============================================================
    Public Function CheckIfRecordExistsInt64(ByVal cTable As String, ByVal pField As String, ByVal nVar As Int64) As Boolean
        Dim rc As Boolean
        Dim sSql As String
        Dim RecCount As Int64
        Dim dtLook As New DataTable

        rc = False
        cTable = UCase(cTable)
        Select Case cTable

            Case "INVOICE"
                ' nVar is Int64, so its text is only digits and an optional minus sign. pField is
                ' inserted as given and must be a column of INVOICE.
                sSql = "SELECT * FROM " + cTable + " WHERE " + pField + " = " + nVar.ToString
                Dim daSearch As New VistaDBDataAdapter(sSql, TConn)
                daSearch.Fill(dtLook)

                RecCount = dtLook.Rows.Count
                If RecCount > 0 Then
                    rc = True
                End If

                daSearch.Dispose()

            Case Else
                MsgBox(cTable.ToString.Trim() + " Table Not Yet Coded for CheckifRecordExists Function.", MsgBoxStyle.Critical, "Check If Record Exists")

        End Select

        CheckIfRecordExistsInt64 = rc

    End Function

End Module
