Option Compare Text

Imports System.IO
Imports System.Text
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports VistaDB

''' <summary>
''' Option Compare Text at the top makes every string =, &lt;&gt; and Select Case in this module
''' ignore case, as well as InStr calls that give no compare method. So a right character of "w"
''' passes the same tests as "W", and "usa" matches "USA", even where the code does not upper-case
''' first.
''' </summary>
Module SysFunc
    ''' <summary>
    ''' True when the session's client name contains any one of three fixed fragments, wherever they
    ''' occur in the name. Case is ignored twice over, by the upper-casing and by
    ''' CompareMethod.Text. With no match the result is False.
    ''' </summary>
    Public Function IsItIxsator() As Boolean
        Dim cCheck As String

        IsItIxsator = False

        ' iClientName is the COMPANY value that LoadDefaults stores, so the answer can change once
        ' LoadDefaults has run again.
        cCheck = SysVar.iClientName.ToString.Trim.ToUpper

        If InStr(cCheck.ToString, "CLIENT 10A", CompareMethod.Text) > 0 Or
            InStr(cCheck.ToString, "CLIENT 10B", CompareMethod.Text) > 0 Or
            InStr(cCheck.ToString, "CLIENT 10C", CompareMethod.Text) > 0 Then
            IsItIxsator = True
        Else
            IsItIxsator = False
        End If
    End Function

    ''' <summary>
    ''' Reads the folder and data file name saved in cPath &amp; "Path.Txt" (cPath ends with a
    ''' backslash) and, when that data file exists, makes them the session's iDataFilePath and
    ''' iDataFileName and returns the folder; otherwise returns "". Module-level twin of the
    ''' DataPath screen's reader, for FrmMain at the start and after a new company file is made.
    ''' </summary>
    Public Function GetDataPath(ByVal cPath As String) As String
        Dim cFolder As String = ""
        Dim cVdbFile As String = ""
        Try
            ' cPath is joined to "Path.Txt" with no separator added, so callers must pass a folder
            ' that already ends in a backslash, as the summary notes. A missing Path.Txt skips
            ' straight to the empty result with no message.
            If File.Exists(cPath.ToString & "Path.Txt") Then
                ' FreeFile returns a legacy file number that no open file is using. The same
                ' number has to go to Input, EOF and FileClose, because those calls find the file
                ' by that number.
                Dim nFile As Integer = FreeFile()
                FileOpen(nFile, cPath.ToString & "Path.Txt", OpenMode.Input)
                ' Input reads one comma- or line-delimited field per call, so each pass takes a
                ' folder followed by a file name. When the file holds several pairs, every pass
                ' overwrites the two variables and only the last pair survives the loop.
                Do While Not EOF(nFile)
                    Input(nFile, cFolder)
                    Input(nFile, cVdbFile)
                Loop
                FileClose(nFile)
                cFolder = cFolder.ToString.Trim
                ' The folder is concatenated straight onto the file name, so a folder saved as
                ' D:\Data\ with file Shop.vdb is checked as D:\Data\Shop.vdb. SysVar changes only
                ' when that file exists. A stale Path.Txt therefore leaves the earlier session
                ' values in place, and the caller gets the empty result.
                If cVdbFile.Trim.Length > 0 AndAlso File.Exists(cFolder & cVdbFile.Trim) Then
                    SysVar.iDataFilePath = cFolder
                    SysVar.iDataFileName = cVdbFile.Trim
                    Return cFolder
                End If
            End If
        Catch ex As Exception
            ' Any read error is shown once, and control then falls through to the empty result, so
            ' callers need to handle only the empty-string case.
            MsgBox("Cannot Find System Data File Path:" & ex.Message, MsgBoxStyle.Critical, "Set Data File Path")
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Clears the filter-bar text of each column of the grid, from index 0 to Count - 1. The result
    ''' is always True, so the return value carries no information.
    ''' </summary>
    Public Function ClearFilterBarText(ByVal DbGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid) As Boolean
        Dim i As Integer

        For i = 0 To DbGrid.Columns.Count - 1
            DbGrid.Columns(i).FilterText = ""
        Next i

        Return (True)
    End Function

    ''' <summary>
    ''' Sets each column's FilterEscape to "%" on the given grid and always returns True. Columns
    ''' added to the grid after the call keep their own setting.
    ''' </summary>
    Public Function SetFilterEscapeChar(ByVal DbGrid As C1.Win.C1TrueDBGrid.C1TrueDBGrid) As Boolean
        Dim i As Integer

        For i = 0 To DbGrid.Columns.Count - 1
            DbGrid.Columns(i).FilterEscape = "%"
        Next i

        Return (True)
    End Function


    ''' <summary>
    ''' Reads the WOREQ_MODIFY flag from SYSVALUE. With several rows the last row read decides. With
    ''' no rows, or a read the user cancelled, the starting False is returned.
    ''' </summary>
    Public Function WorkOrderRequestEdit() As Boolean
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String, bEditStat As Boolean

        WorkOrderRequestEdit = False

        bEditStat = False

        OKFlag = True
        oSql = "SELECT WOREQ_MODIFY FROM SYSVALUE"

        ' The loop ends when Fill succeeds or the user cancels. Each failure shows the error text
        ' and, on Retry, runs the same query again, so the caller never sees an exception from the
        ' read. An empty table afterwards means no rows matched or the read was cancelled. The
        ' other reads in this module follow the same pattern, except the two whose result is
        ' written back (GetCurrCustomerBalance and GetCurrentID), which still only end on success.
        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    ' Adding an empty SYSVALUE table on Cancel lets the loop below run zero times.
                    ' Without it, Tables("SYSVALUE") would return Nothing, and reading its Rows
                    ' would throw instead of giving the default.
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            ' The column value is converted implicitly to Boolean, so the stored WOREQ_MODIFY must
            ' be a value that converts to Boolean.
            bEditStat = tempDataSet.Tables("SYSVALUE").Rows(i).Item("WOREQ_MODIFY")
        Next i

        tempDataSet.Dispose()

        Return (bEditStat)
    End Function

    ''' <summary>
    ''' When the assigned-user setting (SysVar.iWOAssignedUser, set by LoadDefaults) is off, every
    ''' user gets True. When it is on, only users with write access to the INVOICE_MAINTENANCE
    ''' screen, or with the super right, get True.
    ''' </summary>
    Public Function AssignedWOUser() As Boolean
        Dim bWOPs As Boolean = True

        AssignedWOUser = True

        If SysVar.iWOAssignedUser = True Then
            ' ChkAccess shows no message box, so this check is silent. A denied user simply gets
            ' False, and the caller decides what to show.
            If ChkAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Or SuperRight() = True Then
                bWOPs = True
            Else
                bWOPs = False
            End If
        End If
        Return (bWOPs)
    End Function

    ''' <summary>
    ''' cWhich picks one of three SYSVALUE flags after trimming and upper-casing: "INVOICE", "WORK
    ''' ORDER" (with its space) or "ESTIMATE". Any other key, no row, or a cancelled read returns
    ''' False.
    ''' </summary>
    Public Function HorizontalLines(ByVal cWhich As String) As Boolean
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String, bStatus As Boolean

        HorizontalLines = False

        bStatus = False

        OKFlag = True
        oSql = "SELECT INVOICEHORIZONTAL, WOHORIZONTAL, ESTHORIZONTAL FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            ' The key is tested once for each row, so with several SYSVALUE rows the chosen column
            ' of the last row wins.
            Select Case cWhich.ToString().Trim().ToUpper
                Case "INVOICE"
                    bStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("INVOICEHORIZONTAL")
                Case "WORK ORDER"
                    bStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("WOHORIZONTAL")
                Case "ESTIMATE"
                    bStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("ESTHORIZONTAL")
            End Select
        Next i

        tempDataSet.Dispose()

        Return (bStatus)
    End Function

    ''' <summary>
    ''' Returns the SHOWDOLLARSWO flag from SYSVALUE. It is False when there is no row or the read
    ''' was cancelled, and the last row wins when there are several.
    ''' </summary>
    Public Function ShowDollarsinWO() As Boolean
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String, bStatus As Boolean

        ShowDollarsinWO = False

        bStatus = False

        OKFlag = True
        oSql = "SELECT SHOWDOLLARSWO FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            bStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("SHOWDOLLARSWO")
        Next i

        tempDataSet.Dispose()

        Return (bStatus)

    End Function

    ''' <summary>
    ''' Clamps a picked date into the fiscal period stored in SYSVALUE and returns it without its
    ''' time of day. For example, a date ten days after FISCALEND comes back as FISCALEND, and a
    ''' date before FISCALSTART comes back as FISCALSTART. Dates inside the period are returned
    ''' unchanged.
    ''' </summary>
    Public Function AllInCurrentPeriod(ByVal dPDate As Date) As Date
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String, dSTDate, dEDate As Date

        ' These defaults apply when SYSVALUE has no row or a column is null: the period then runs
        ' from today to 365 days ahead.
        dSTDate = Now.Date
        dEDate = DateAdd(DateInterval.Day, 365, Now.Date)

        OKFlag = True
        oSql = "SELECT FISCALSTART, FISCALEND FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            ' Each end of the period is taken on its own. A null FISCALEND with a set FISCALSTART
            ' keeps the today-plus-365 default for the end only.
            If IsDBNull(tempDataSet.Tables("SYSVALUE").Rows(i).Item("FISCALSTART")) = False Then
                dSTDate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("FISCALSTART")
            End If
            If IsDBNull(tempDataSet.Tables("SYSVALUE").Rows(i).Item("FISCALEND")) = False Then
                dEDate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("FISCALEND")
            End If
        Next i

        tempDataSet.Dispose()

        'check date from picker
        If dPDate.Date >= dSTDate.Date And dPDate.Date <= dEDate.Date Then
            'ok
        Else
            ' Both ends are tested in turn after the range test fails. When FISCALSTART is not
            ' after FISCALEND, at most one of the two moves the date.
            If dPDate.Date < dSTDate.Date Then
                dPDate = dSTDate.Date
            End If
            If dPDate.Date > dEDate.Date Then
                dPDate = dEDate.Date
            End If
        End If

        ' The result is only a date; any time of day carried by dPDate or by the stored period
        ' ends is dropped.
        AllInCurrentPeriod = dPDate.Date
    End Function

    ''' <summary>
    ''' Builds a plain-text email body in a fixed order: the message, two spacer lines, "Thank you",
    ''' the user name, the client name, then the company address block read from SYSVALUE. A
    ''' cancelled read gives the body without the address block.
    ''' </summary>
    Public Function ReturnEmailSignature(ByVal cMessage As String) As String
        Dim Msg As StringBuilder = New StringBuilder
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String, cTemp As String

        Msg.AppendLine(cMessage.ToString.Trim)
        ' Each spacer line holds a single space rather than nothing, so the message is followed by
        ' two visible blank lines.
        Msg.AppendLine(" ")
        Msg.AppendLine(" ")
        Msg.AppendLine("Thank you")
        Msg.AppendLine(SysVar.iUserName.ToString.Trim)
        Msg.AppendLine(SysVar.iClientName.ToString.Trim)

        OKFlag = True
        oSql = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, WEBSITE, EMAIL, PHONE, FAX FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            'Address
            Msg.AppendLine(tempDataSet.Tables("SYSVALUE").Rows(i).Item("ADDR1").ToString.Trim)
            If tempDataSet.Tables("SYSVALUE").Rows(i).Item("ADDR2").ToString.Trim.Length > 0 Then
                Msg.AppendLine(tempDataSet.Tables("SYSVALUE").Rows(i).Item("ADDR2").ToString.Trim)
            End If
            ' CityProv joins city, province and postal code with two spaces between parts and
            ' handles a blank city itself, so the parts are not trimmed before the call.
            Msg.AppendLine(CityProv(tempDataSet.Tables("SYSVALUE").Rows(i).Item("CITY").ToString,
                          tempDataSet.Tables("SYSVALUE").Rows(i).Item("PROVINCE").ToString,
                          tempDataSet.Tables("SYSVALUE").Rows(i).Item("POSTALCODE").ToString).
                          ToString.Trim)
            If tempDataSet.Tables("SYSVALUE").Rows(i).Item("WEBSITE").ToString.Trim.Length > 0 Then
                Msg.AppendLine(tempDataSet.Tables("SYSVALUE").Rows(i).Item("WEBSITE").ToString.Trim)
            End If

            ' Phone and fax share one line. PHONE 5551234567 with a blank FAX gives "Phone: (555)
            ' 123-4567", and both together give "Phone: (555) 123-4567  FAX: ..." with two spaces
            ' between the parts.
            cTemp = ""
            If tempDataSet.Tables("SYSVALUE").Rows(i).Item("PHONE").ToString.Trim.Length > 0 Then
                cTemp = "Phone: " & ReturnPhoneFormat(tempDataSet.Tables("SYSVALUE").Rows(i).Item("PHONE").ToString).ToString.Trim
            End If
            If tempDataSet.Tables("SYSVALUE").Rows(i).Item("FAX").ToString.Trim.Length > 0 Then
                cTemp = cTemp.ToString & "  FAX: " & ReturnPhoneFormat(tempDataSet.Tables("SYSVALUE").Rows(i).Item("FAX").ToString).ToString.Trim
            End If
            ' With only a FAX number, cTemp begins with two spaces. The trim here drops them, so
            ' the line starts at "FAX:", and with neither number no line is written.
            If cTemp.ToString.Trim.Length > 0 Then
                Msg.AppendLine(cTemp.ToString.Trim)
            End If
        Next i

        tempDataSet.Dispose()

        ReturnEmailSignature = Msg.ToString

    End Function


    ''' <summary>
    ''' Rebuilds the paid amount, outstanding amount and status on an invoice header from its TRANS
    ''' rows. nAmt2 is the sum of every TOTAL and is the balance still owed; nAmt sums the rows
    ''' whose type is not "I" and becomes Amt_Paid. For example, an "I" row of 100.00 and a payment
    ''' row of -60.00 give Amt_Paid -60.00, OutSTand 40.00 and DUE.
    ''' </summary>
    Public Function PostInvoiceBalanceAmt(ByVal nInvoice As Long, ByVal dDtransDate As Date, ByVal lRev As Boolean) As Boolean
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String

        Dim nAmt, nAmt2, nNewAmt As Double

        nAmt = 0
        nAmt2 = 0

        OKFlag = True
        ' nInvoice is a Long concatenated into the SQL, so the text is always a plain integer and
        ' needs no quoting.
        oSql = "SELECT INVOICE, TRANSTYPE, TOTAL FROM TRANS WHERE INVOICE = " & nInvoice

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "TRANS")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Table Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ' Cancel returns False before the header is touched, so the invoice keeps its
                    ' previous paid and outstanding values.
                    Return False
                End If
            End Try
        Loop

        ' Rows of any type other than "I" (after trim and upper-casing) count as paid. Only the
        ' invoice rows themselves are left out of nAmt.
        For i = 0 To tempDataSet.Tables("TRANS").Rows.Count - 1
            nAmt2 = nAmt2 + tempDataSet.Tables("TRANS").Rows(i).Item("TOTAL")
            If tempDataSet.Tables("TRANS").Rows(i).Item("TRANSTYPE").ToString.Trim.ToUpper <> "I" Then
                nAmt = nAmt + tempDataSet.Tables("TRANS").Rows(i).Item("TOTAL")

            End If
        Next i

        tempDataSet.Dispose()

        ' Both sums are rounded to cents before the settle tests, so float residue such as
        ' 0.049999 cannot decide the branch.
        nAmt2 = Math.Round(nAmt2, 2)

        nAmt = Math.Round(nAmt, 2)


        ' Find uses the "INVOICE:n" key on the INVOICE_INVOICE index and leaves TInvoiceTable on
        ' that header. When the header is missing or cannot be locked, nothing is written and True
        ' is still returned.
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) = True Then
            If DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") = True Then
                ' A header with a positive Total is treated as charges and checked with the
                ' one-sided test below. A zero or negative Total is a credit and uses the
                ' two-sided window instead.
                If DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total") > 0 Then
                    ' For a charge invoice, any balance under 0.05 counts as settled, overpayment
                    ' included. Paying 100.00 on a 100.00 invoice gives nAmt2 0, Amt_Paid -100.00,
                    ' OutSTand 0 and PAID.
                    If nAmt2 < 0.05 Then
                        nNewAmt = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total") * -1
                        SysVar.TInvoiceTable.PutDouble("Amt_Paid", nNewAmt)
                        SysVar.TInvoiceTable.PutDouble("OutSTand", 0)
                        SysVar.TInvoiceTable.PutString("Status", "PAID")
                        ' On a settling payment that is not a reversal, a bad-debt invoice gets
                        ' its BDPaid date from the transaction. A reversal that still settles
                        ' leaves BDPaid as it was.
                        If lRev = False Then
                            If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "BadDebt") = True Then
                                SysVar.TInvoiceTable.PutDateTime("BDPaid", dDtransDate.Date)
                            End If
                        End If
                    Else
                        SysVar.TInvoiceTable.PutDouble("Amt_Paid", nAmt)
                        SysVar.TInvoiceTable.PutDouble("OutSTand", nAmt2)
                        SysVar.TInvoiceTable.PutString("Status", "DUE")
                        ' When the invoice is still due, a reversal clears BDPaid, while a normal
                        ' payment on a bad-debt invoice stamps it with the transaction date.
                        If lRev = True Then
                            SysVar.TInvoiceTable.PutNull("BDPaid")
                        Else
                            If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "BadDebt") = True Then
                                SysVar.TInvoiceTable.PutDateTime("BDPaid", dDtransDate.Date)
                            End If
                        End If
                    End If
                Else
                    ' A credit invoice counts as settled only when its balance lies between -0.05
                    ' (not included) and 0.05. A remaining credit of -10.00 therefore keeps it DUE
                    ' with OutSTand -10.00.
                    If nAmt2 > -0.05 And nAmt2 <= 0.05 Then
                        nNewAmt = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total") * -1
                        SysVar.TInvoiceTable.PutDouble("Amt_Paid", nNewAmt)
                        SysVar.TInvoiceTable.PutDouble("OutSTand", 0)
                        SysVar.TInvoiceTable.PutString("Status", "PAID")
                        If lRev = False Then
                            If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "BadDebt") = True Then
                                SysVar.TInvoiceTable.PutDateTime("BDPaid", dDtransDate.Date)
                            End If
                        End If
                    Else
                        SysVar.TInvoiceTable.PutDouble("Amt_Paid", nAmt)
                        SysVar.TInvoiceTable.PutDouble("OutSTand", nAmt2)
                        SysVar.TInvoiceTable.PutString("Status", "DUE")
                        If lRev = True Then
                            SysVar.TInvoiceTable.PutNull("BDPaid")
                        Else
                            If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "BadDebt") = True Then
                                SysVar.TInvoiceTable.PutDateTime("BDPaid", dDtransDate.Date)
                            End If
                        End If
                    End If
                End If

                ' Post must come before Unlock, and Unlock takes the RowId of the row that
                ' LockRecord locked. The table must not be moved between the lock and this point.
                SysVar.TInvoiceTable.Post()
                SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
            End If
        End If

        PostInvoiceBalanceAmt = True
    End Function

    ''' <summary>
    ''' Returns True for any invoice number.
    ''' </summary>
    Public Function AllTransInCurrentPeriod(ByVal nInv As Long) As Boolean
        AllTransInCurrentPeriod = True
    End Function

    ''' <summary>
    ''' True only when an invoice row exists with INVSTAT 'CLOSED' and VOID False. An open, voided
    ''' or missing invoice, or a cancelled read, gives the starting False.
    ''' </summary>
    Public Function IsInvoicePosted(ByVal nInv As Long) As Boolean
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String

        IsInvoicePosted = False

        OKFlag = True

        ' nInv is a Long, so only digits go into the SQL text. The status literal must match
        ' INVSTAT exactly as stored.
        oSql = "SELECT INVOICE, INVSTAT, VOID FROM INVOICE WHERE INVOICE = " & nInv & " AND INVSTAT = 'CLOSED' AND VOID = False"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "INVOICE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("INVOICE")
                End If
            End Try
        Loop

        ' The loop only tests whether any row came back; its body sets the same True value however
        ' many rows match.
        For i = 0 To tempDataSet.Tables("INVOICE").Rows.Count - 1
            IsInvoicePosted = True
        Next i

        tempDataSet.Dispose()

    End Function


    ''' <summary>
    ''' cW picks one of eight SYSVALUE flags: PSTTAX1 to PSTTAX4 read PSTONTAX1 to PSTONTAX4, and
    ''' GSTTAX1 to GSTTAX4 read GSTONTAX1 to GSTONTAX4. Any other key, no row, or a cancelled read
    ''' returns False.
    ''' </summary>
    Public Function ChgTaxOnEHF(ByVal cW As String) As Boolean
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String

        Dim lStatus As Boolean

        lStatus = False

        OKFlag = True
        oSql = "SELECT PSTONTAX1, PSTONTAX2, PSTONTAX3, PSTONTAX4, GSTONTAX1, GSTONTAX2, GSTONTAX3, GSTONTAX4 FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            ' The key is trimmed and upper-cased here, so callers may pass "psttax2 " and still
            ' reach PSTONTAX2.
            Select Case cW.ToString.Trim.ToUpper
                Case "PSTTAX1"
                    lStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTONTAX1")
                Case "PSTTAX2"
                    lStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTONTAX2")
                Case "PSTTAX3"
                    lStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTONTAX3")
                Case "PSTTAX4"
                    lStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTONTAX4")
                Case "GSTTAX1"
                    lStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTONTAX1")
                Case "GSTTAX2"
                    lStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTONTAX2")
                Case "GSTTAX3"
                    lStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTONTAX3")
                Case "GSTTAX4"
                    lStatus = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTONTAX4")
            End Select
        Next i

        tempDataSet.Dispose()

        ChgTaxOnEHF = lStatus

    End Function

    ''' <summary>
    ''' Returns the folder where per-user files such as Logo.Bmp and the grid layout .TXT files are
    ''' kept, always ending in a separator. Callers append file names directly to it.
    ''' </summary>
    Public Function ReturnUserDataPath() As String
        Dim appPath As String = Application.StartupPath.ToString.Trim & "\"

        ' Systems reporting a major version of 5 or lower keep the program's startup folder, with
        ' a backslash added.
        If Environment.OSVersion.Version.Major > 5 Then

            'ProgramData location for Windows version higher than XP
            Dim AppdataDirLocation As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)

            'Output Path with Company Name and Product Name
            ' Joined with the system's separator: the image loader (GDI+) opens the logo by this
            ' path and, under Mono, takes no backslashes.
            Dim outputPath As String = Path.Combine(AppdataDirLocation, Application.CompanyName, Application.ProductName)

            'If path does not exist, create the entire path 
            If Not Directory.Exists(outputPath.ToString) Then
                ' CreateDirectory builds any missing parent folders too, so the full
                ' CompanyName\ProductName chain exists after the first call.
                Directory.CreateDirectory(outputPath.ToString)
            End If

            ' The folder test runs on every call, and almost every per-file helper here calls this
            ' method afresh rather than caching the path.
            appPath = outputPath.ToString.Trim & Path.DirectorySeparatorChar
        End If

        Return (appPath.ToString)

    End Function

    ''' <summary>
    ''' Reports whether the customer has any TROWN rows and, if so, offers to show them in
    ''' FrmLienCust. A blank ID skips both the query and the prompt and returns False.
    ''' </summary>
    Public Function CheckLeinHolder(ByVal cCustId As String) As Boolean
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String
        Dim lStatus As Boolean
        Dim oForm As FrmLienCust

        lStatus = False

        If cCustId.ToString.Trim.Length > 0 Then
            ' The ID is upper-cased and padded to 20 characters, the same form every customer
            ' lookup in this module uses in its WHERE clause.
            cCustId = FillInSpace(cCustId.ToString, 20)

            OKFlag = True
            oSql = "SELECT CUST_ID FROM  TROWN WHERE CUST_ID = " & PrepareStr(cCustId.ToString)

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "TROWN")
                    OKFlag = False

                    tempAdapter.Dispose()

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vehicle Owners Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        OKFlag = False
                        tempDataSet.Tables.Add("TROWN")
                    End If
                End Try
            Loop

            For i = 0 To tempDataSet.Tables("TROWN").Rows.Count - 1
                lStatus = True
            Next i

        End If

        ' The result is fixed before the prompt, so it reports whether rows exist whatever the
        ' user answers.
        CheckLeinHolder = lStatus

        If lStatus = True Then
            If MsgBox("Lien Holder(s) on File on Customer Vehicle(s)! View Lien Holders?", MsgBoxStyle.YesNo, "Customer Vehicle Lien Holders Check") = MsgBoxResult.Yes Then
                ' The form receives the padded ID, not the caller's original text.
                oForm = New FrmLienCust(cCustId.ToString)
                oForm.ShowDialog()
                oForm.Dispose()
            End If
        End If
    End Function

    ''' <summary>
    ''' Sets the supplies flag on the invoice header (zeroing its SUPPLIES amount), on its labour
    ''' lines and on its part lines, then rebuilds the header totals. It ignores the result of
    ''' TotalInvoiceDetailRecords and returns True.
    ''' </summary>
    Public Function CalcSupplies(ByVal nInvoice As Long, ByVal lSup As Boolean) As Boolean
        ' When SUPPLYLABOUR is on, part lines are always set to False, so the supplies base comes
        ' only from labour lines.
        Dim lSupLabour As Boolean = DBFOpen.ReturnSysValueBoolean("SUPPLYLABOUR")
        ' lSup and nInvoice are concatenated into the SQL. A Boolean becomes the text True or
        ' False, the same literal form the queries here use in VOID = False.
        Try
            'Define VistaDBDataAdapter object and set its update to Update command
            Dim vDataAdapter = New VistaDBDataAdapter With {
                .UpdateCommand = New VistaDBCommand("UPDATE INVOICE SET SUPYN = " & lSup & ", SUPPLIES = 0 WHERE INVOICE = " & nInvoice, SysVar.TConn)
            }
            'Execute the update command
            vDataAdapter.UpdateCommand.ExecuteNonQuery()

            vDataAdapter = New VistaDBDataAdapter With {
                .UpdateCommand = New VistaDBCommand("UPDATE INVLAB SET SUPYN = " & lSup & " WHERE INVOICE = " & nInvoice, SysVar.TConn)
            }
            vDataAdapter.UpdateCommand.ExecuteNonQuery()

            ' The INVPART update depends on SUPPLYLABOUR, while the header and INVLAB always take
            ' lSup as given.
            If lSupLabour = True Then
                vDataAdapter = New VistaDBDataAdapter With {
                .UpdateCommand = New VistaDBCommand("UPDATE INVPART SET SUPYN = False WHERE INVOICE = " & nInvoice, SysVar.TConn)
                }
                vDataAdapter.UpdateCommand.ExecuteNonQuery()
            Else
                vDataAdapter = New VistaDBDataAdapter With {
                .UpdateCommand = New VistaDBCommand("UPDATE INVPART SET SUPYN = " & lSup & " WHERE INVOICE = " & nInvoice, SysVar.TConn)
                }
                vDataAdapter.UpdateCommand.ExecuteNonQuery()
            End If

            'Dispose of this DataAdapter
            vDataAdapter.Dispose()

        Catch SBSException As Exception
            ' Each UPDATE runs on its own. An exception partway through leaves the earlier updates
            ' applied, and the totals below are rebuilt from whatever state the rows are in.
            MsgBox(SBSException.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try

        ' Zeroing SUPPLIES above matters here. TotalInvoiceDetailRecords keeps a positive header
        ' Supplies amount when SupYn is False, so without the zero a supplies charge that has been
        ' turned off would stay on the invoice.
        TotalInvoiceDetailRecords(nInvoice)

        CalcSupplies = True
    End Function

    ''' <summary>
    ''' Work order twin of the updates in CalcSupplies: WORDER, WOLAB and WOPART keyed by ORDERNUM.
    ''' Errors are shown and not passed back to the caller.
    ''' </summary>
    Private Sub UpdateWOSupplies(ByVal nWoNum As Long, ByVal lSup As Boolean)
        Dim lSupLabour As Boolean = DBFOpen.ReturnSysValueBoolean("SUPPLYLABOUR")


        Try
            'Define VistaDBDataAdapter object and set its update to Update command
            Dim vDataAdapter = New VistaDBDataAdapter With {
                .UpdateCommand = New VistaDBCommand("UPDATE WORDER SET SUPYN = " & lSup & ", SUPPLIES = 0 WHERE ORDERNUM = " & nWoNum, SysVar.TConn)
            }
            'Execute the update command
            vDataAdapter.UpdateCommand.ExecuteNonQuery()

            vDataAdapter = New VistaDBDataAdapter With {
                .UpdateCommand = New VistaDBCommand("UPDATE WOLAB SET SUPYN = " & lSup & " WHERE ORDERNUM = " & nWoNum, SysVar.TConn)
            }
            vDataAdapter.UpdateCommand.ExecuteNonQuery()
            ' With SUPPLYLABOUR on, work order part lines are cleared, just as invoice part lines
            ' are in CalcSupplies.
            If lSupLabour = True Then
                vDataAdapter = New VistaDBDataAdapter With {
                    .UpdateCommand = New VistaDBCommand("UPDATE WOPART SET SUPYN = False WHERE ORDERNUM = " & nWoNum, SysVar.TConn)
                }
                vDataAdapter.UpdateCommand.ExecuteNonQuery()
            Else
                vDataAdapter = New VistaDBDataAdapter With {
                    .UpdateCommand = New VistaDBCommand("UPDATE WOPART SET SUPYN = " & lSup & " WHERE ORDERNUM = " & nWoNum, SysVar.TConn)
                }
                vDataAdapter.UpdateCommand.ExecuteNonQuery()
            End If

            'Dispose of this DataAdapter
            vDataAdapter.Dispose()

        Catch SBSException As Exception
            MsgBox(SBSException.Message, MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the supplies flags through UpdateWOSupplies and then rebuilds the work order header
    ''' itself, rather than calling TotalWorkOrderDetailRecords. Unlike that method, it uses lSup
    ''' instead of the header's SupYn, skips the CHKSUPPLY test, charges PST on supplies only when
    ''' lPst is True, and does not stamp UserId or ChgDate.
    ''' </summary>
    Public Function CalcSuppliesWO(ByVal nWoNum As Long, ByVal lSup As Boolean, ByVal lPst As Boolean) As Boolean

        ' The flags are written before the header is found, so they change even when the work
        ' order header is missing.
        Call UpdateWOSupplies(nWoNum, lSup)

        ' Find leaves TWOrderTable on the header, and its OrdDate is read before any SQL runs.
        If SysVar.TWOrderTable.Find("ORDERNUM:" & nWoNum, "WORDER_ORDERNUM", False, False) = True Then

            Dim nSubTot, nTemp, nParts, nLabour, nGst, nPst As Double
            Dim nOtherTax1, nOtherTax2, nOtherTax3, nOtherTax4 As Double
            Dim nLevy, nSupplies, nPstAmt, nSupGst As Double
            Dim dOrdDate As Date

            ' A null order date falls back to today when GetPSTPercent and GetGSTPercent choose
            ' between the old and the current rate.
            If SysVar.TWOrderTable.Get("OrdDate").IsNull = True Then
                dOrdDate = Now.Date
            Else
                dOrdDate = SysVar.TWOrderTable.Get("OrdDate").Value.Date
            End If

            nParts = 0
            nLabour = 0
            nSupplies = 0
            nLevy = 0
            nOtherTax1 = 0
            nOtherTax2 = 0
            nOtherTax3 = 0
            nOtherTax4 = 0
            nGst = 0
            nPst = 0
            nSubTot = 0
            nTemp = 0

            Dim OKflag As Boolean = True
            Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
            Dim i As Integer

            Dim oSql As String

            oSql = "SELECT ORDERNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, LEVY, SUPYN"
            oSql = oSql.ToString & " FROM WOPART WHERE ORDERNUM = " & nWoNum

            Do While OKflag = True

                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "WOPART")
                    OKflag = False

                    tempAdapter.Dispose() 'Dispose of this DataAdapter

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Detail - Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        ' Cancel returns False after UpdateWOSupplies has already rewritten the
                        ' flags, so the header totals stay as they were while the lines have
                        ' changed.
                        Return False
                    End If
                End Try
            Loop

            ' Part prices go into nParts and its taxes into the running sums. SUPYN is selected
            ' but has no effect on the part totals.
            For i = 0 To tempDataSet.Tables("WOPART").Rows.Count - 1
                nParts = nParts + tempDataSet.Tables("WOPART").Rows(i).Item("PRICE")
                nPst = nPst + tempDataSet.Tables("WOPART").Rows(i).Item("PST")
                nOtherTax1 = nOtherTax1 + tempDataSet.Tables("WOPART").Rows(i).Item("OTHERTAX1")
                nOtherTax2 = nOtherTax2 + tempDataSet.Tables("WOPART").Rows(i).Item("OTHERTAX2")
                nOtherTax3 = nOtherTax3 + tempDataSet.Tables("WOPART").Rows(i).Item("OTHERTAX3")
                nOtherTax4 = nOtherTax4 + tempDataSet.Tables("WOPART").Rows(i).Item("OTHERTAX4")
                nGst = nGst + tempDataSet.Tables("WOPART").Rows(i).Item("GST")
                nLevy = nLevy + tempDataSet.Tables("WOPART").Rows(i).Item("LEVY")
            Next i

            tempDataSet.Dispose()

            OKflag = True

            tempDataSet = New DataSet

            oSql = "SELECT ORDERNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, SUPYN"
            oSql = oSql.ToString & " FROM WOLAB WHERE ORDERNUM = " & nWoNum

            Do While OKflag = True

                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "WOLAB")
                    OKflag = False

                    tempAdapter.Dispose() 'Dispose of this DataAdapter

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Detail - Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        Return False
                    End If
                End Try
            Loop


            For i = 0 To tempDataSet.Tables("WOLAB").Rows.Count - 1
                ' Every labour line adds to nLabour, while only flagged lines add to nSupplies,
                ' the base for the labour part of the supplies charge.
                If tempDataSet.Tables("WOLAB").Rows(i).Item("SUPYN") = True Then
                    nSupplies = nSupplies + tempDataSet.Tables("WOLAB").Rows(i).Item("PRICE")
                End If
                nLabour = nLabour + tempDataSet.Tables("WOLAB").Rows(i).Item("PRICE")
                nPst = nPst + tempDataSet.Tables("WOLAB").Rows(i).Item("PST")

                nOtherTax1 = nOtherTax1 + tempDataSet.Tables("WOLAB").Rows(i).Item("OTHERTAX1")
                nOtherTax2 = nOtherTax2 + tempDataSet.Tables("WOLAB").Rows(i).Item("OTHERTAX2")
                nOtherTax3 = nOtherTax3 + tempDataSet.Tables("WOLAB").Rows(i).Item("OTHERTAX3")
                nOtherTax4 = nOtherTax4 + tempDataSet.Tables("WOLAB").Rows(i).Item("OTHERTAX4")

                nGst = nGst + tempDataSet.Tables("WOLAB").Rows(i).Item("GST")
            Next i

            tempDataSet.Dispose()

            ' Each running sum is rounded to cents on its own before the subtotal is formed, so
            ' the subtotal is a sum of rounded figures.
            nParts = Math.Round(nParts, 2)
            nLabour = Math.Round(nLabour, 2)
            nGst = Math.Round(nGst, 2)
            nPst = Math.Round(nPst, 2)
            nOtherTax1 = Math.Round(nOtherTax1, 2)
            nOtherTax2 = Math.Round(nOtherTax2, 2)
            nOtherTax3 = Math.Round(nOtherTax3, 2)
            nOtherTax4 = Math.Round(nOtherTax4, 2)
            nLevy = Math.Round(nLevy, 2)
            nSupplies = Math.Round(nSupplies, 2)

            ' The subtotal starts as parts plus labour. The supplies charge and the levy are added
            ' later, and the taxes only when Total is written.
            nSubTot = nParts + nLabour
            nSubTot = Math.Round(nSubTot, 2)

            nTemp = 0

            ' Example with SUPRATE 0.05 and MAXSUP 10: parts 200.00 and flagged labour 100.00 give
            ' 5.00 when SUPPLYLABOUR is on (100 × 0.05). When it is off they give (200 + 100) ×
            ' 0.05 = 15.00, which is capped to 10.00.
            If lSup = True Then

                If DBFOpen.ReturnSysValueBoolean("SUPPLYLABOUR") = True Then
                    nTemp = nSupplies * DBFOpen.ReturnSysValueDouble("SUPRATE")

                    If nTemp > DBFOpen.ReturnSysValueDouble("MAXSUP") Then
                        nTemp = DBFOpen.ReturnSysValueDouble("MAXSUP")
                    End If
                Else
                    ' SUPRATE is applied as a plain multiplier, so a 5 percent rate must be stored
                    ' as 0.05. A stored 5 would multiply the base by five.
                    nTemp = (nParts + nSupplies) * DBFOpen.ReturnSysValueDouble("SUPRATE")
                    If nTemp > DBFOpen.ReturnSysValueDouble("MAXSUP") Then
                        nTemp = DBFOpen.ReturnSysValueDouble("MAXSUP")
                    End If
                End If
            End If

            ' When lSup is False, nTemp stays 0, so the header's Supplies field is written as 0
            ' below.
            nTemp = Math.Round(nTemp, 2)

            nSubTot = nSubTot + nTemp

            ' The levy is added after the supplies charge and is not part of the base that
            ' supplies are charged on.
            nSubTot = nSubTot + nLevy
            nSubTot = Math.Round(nSubTot, 2)

            nPstAmt = 0


            ' PST on the supplies charge depends only on lPst. Example: supplies 10.00 with a PST
            ' rate of 0.07 adds 0.70.
            If lPst = True Then
                nPstAmt = nTemp * GetPSTPercent(dOrdDate)
                nPstAmt = Math.Round(nPstAmt, 2)
            End If

            ' GST on the supplies charge is always added, whatever lPst says. For example,
            ' supplies 10.00 at 0.05 adds 0.50 to the Gst field.
            nSupGst = nTemp * GetGSTPercent(dOrdDate)
            nSupGst = Math.Round(nSupGst, 2)

            ' If the lock fails, none of the figures is stored and the method still returns True.
            If DBFOpen.LockRecord(SysVar.TWOrderTable, "Work Order Header Record") = True Then
                SysVar.TWOrderTable.PutDouble("Parts", nParts)
                SysVar.TWOrderTable.PutDouble("Labour", nLabour)

                SysVar.TWOrderTable.PutDouble("Supplies", nTemp)
                SysVar.TWOrderTable.PutDouble("Levy", nLevy)
                SysVar.TWOrderTable.PutDouble("SubTot", nSubTot)
                SysVar.TWOrderTable.PutDouble("Gst", nGst + nSupGst)
                SysVar.TWOrderTable.PutDouble("Pst", nPst + nPstAmt)
                SysVar.TWOrderTable.PutDouble("OtherTax1", nOtherTax1)
                SysVar.TWOrderTable.PutDouble("OtherTax2", nOtherTax2)
                SysVar.TWOrderTable.PutDouble("OtherTax3", nOtherTax3)
                SysVar.TWOrderTable.PutDouble("OtherTax4", nOtherTax4)

                ' Total is the subtotal (parts, labour, supplies, levy) plus line GST and PST, the
                ' supplies PST and GST, and the four other taxes, rounded once at the end.
                nSubTot = nSubTot + nGst + nPst + nPstAmt + nOtherTax1 + nOtherTax2 + nOtherTax3 + nOtherTax4 + nSupGst

                SysVar.TWOrderTable.PutDouble("Total", Math.Round(nSubTot, 2))
                SysVar.TWOrderTable.Post()
                SysVar.TWOrderTable.Unlock(SysVar.TWOrderTable.CurrentRow.RowId)
            End If

        End If

        ' True is returned whether or not the header was found or locked. Only a cancelled read
        ' returns False.
        CalcSuppliesWO = True

    End Function

    ''' <summary>
    ''' Rebuilds an invoice header from its detail. Rates and settings come from SYSVALUE, and
    ''' INVPART, INVLAB and INVCALL are summed. The invoice discount is applied, the supplies charge
    ''' worked out, and totals written back with Amt_Paid reset to 0. A cancelled read returns False
    ''' with the header unchanged; a missing or unlockable header is left alone and still yields
    ''' True.
    ''' </summary>
    Public Function TotalInvoiceDetailRecords(ByVal nInvoice As Long) As Boolean
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String

        Dim nSubTot, nTemp, nParts As Double
        Dim nPst, nGst, nLabour As Double
        Dim nOtherTax1, nOtherTax2, nOtherTax3, nOtherTax4 As Double
        Dim nLevy, nSupplies, nDisc, nEhfParts, nPstAmt, nServiceCall As Double
        Dim dInvDate As Date
        Dim lChgPst, lSupLabour, lPartsDiscount, lLabourDiscount As Boolean
        Dim nSupRate, nSupMax, nGstRate, nPstRate, nExtraLab, nExtraParts, nExtraLabGst, nExtraPartsGst, nDiscPer As Double
        Dim nOrigSubTot As Double

        nServiceCall = 0

        lSupLabour = False
        lLabourDiscount = False
        lPartsDiscount = False
        nExtraLab = 0
        nExtraParts = 0

        ' Find positions TInvoiceTable on the header, and the later reads of DispPer, SupYn,
        ' Supplies and Interest come from that row. Nothing may move the table between this Find
        ' and the Post below.
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) = True Then
            ' ChgPst on the header decides whether the supplies charge also carries PST.
            lChgPst = DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "ChgPst")

            ' The invoice date chooses between old and current tax rates. A null date uses today.
            If SysVar.TInvoiceTable.Get("InvDate").IsNull = False Then
                dInvDate = SysVar.TInvoiceTable.Get("InvDate").Value
            Else
                dInvDate = Now.Date
            End If

            OKFlag = True
            oSql = "SELECT GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, SUPPLYLABOUR, SUPRATE, MAXSUP, PARTSDISCOUNT, LABOURDISCOUNT FROM SYSVALUE"

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "SYSVALUE")
                    OKFlag = False

                    tempAdapter.Dispose()

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        ' Returning here leaves the header untouched. The same holds for each
                        ' cancelled detail read below.
                        Return False
                    End If
                End Try
            Loop

            For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
                ' On or after GSTDATE the current GSTRATE applies, before it OLDGSTRATE, and a
                ' null GSTDATE always means GSTRATE. An invoice dated the day before GSTDATE
                ' therefore takes OLDGSTRATE.
                If IsDBNull(tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTDATE")) = False Then
                    If dInvDate.Date >= CDate(tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTDATE")).Date Then
                        nGstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTRATE")
                    Else
                        nGstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OLDGSTRATE")
                    End If
                Else
                    nGstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTRATE")
                End If


                ' PST follows the same date rule as GST, but with its own switch date, so the two
                ' rates can change on different days.
                If IsDBNull(tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTDATE")) = False Then
                    If dInvDate.Date >= CDate(tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTDATE")).Date Then
                        nPstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTRATE")
                    Else
                        nPstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OLDPSTRATE")
                    End If
                Else
                    nPstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTRATE")
                End If
                ' The two discount flags decide whether parts lines, labour lines, or both share
                ' in the invoice discount.
                lLabourDiscount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("LABOURDISCOUNT")
                lPartsDiscount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PARTSDISCOUNT")

                ' SUPPLYLABOUR, SUPRATE and MAXSUP are read here once, in place of the per-call
                ' ReturnSysValue lookups used by CalcSuppliesWO.
                lSupLabour = tempDataSet.Tables("SYSVALUE").Rows(i).Item("SUPPLYLABOUR")
                nSupRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("SUPRATE")
                nSupMax = tempDataSet.Tables("SYSVALUE").Rows(i).Item("MAXSUP")
            Next i

            tempDataSet.Dispose()

            nDisc = 0

            ' DispPer may be stored as a fraction or as a whole percent. Values of 1 or more are
            ' divided by 100, so 10 becomes 0.10 while 0.10 stays 0.10; a stored 1 thus means 1
            ' percent, not 100.
            nDiscPer = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "DispPer")
            If nDiscPer >= 1 Then
                nDiscPer = nDiscPer / 100
            End If

            nParts = 0
            nLabour = 0
            nOtherTax1 = 0
            nOtherTax2 = 0
            nOtherTax3 = 0
            nOtherTax4 = 0
            nGst = 0
            nPst = 0
            nLevy = 0
            nServiceCall = 0
            nSupplies = 0
            OKFlag = True
            tempDataSet = New DataSet
            oSql = "SELECT INVOICE, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, LEVY, SUPYN"
            oSql = oSql.ToString & " FROM INVPART WHERE INVOICE = " & nInvoice

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "INVPART")
                    OKFlag = False

                    tempAdapter.Dispose() 'Dispose of this DataAdapter

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Detail - Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        Return False
                    End If
                End Try
            Loop

            nExtraLabGst = 0
            nExtraPartsGst = 0
            nExtraLab = 0
            nExtraParts = 0

            ' For each part line under the discount, price × rate joins nDisc, and the line's PST
            ' and GST × rate are gathered to be taken off the tax totals later. Example with
            ' DispPer 10: price 100.00, PST 7.00 and GST 5.00 add 10.00, 0.70 and 0.50.
            For i = 0 To tempDataSet.Tables("INVPART").Rows.Count - 1
                'parts disc
                If lPartsDiscount = True Then
                    nOrigSubTot = tempDataSet.Tables("INVPART").Rows(i).Item("PRICE")
                    If nDiscPer > 0 Then
                        ' nEhfParts is only scratch space here. It is reused later for the GST on
                        ' the supplies charge.
                        nEhfParts = nOrigSubTot * nDiscPer
                        nDisc = nDisc + nEhfParts
                        nEhfParts = tempDataSet.Tables("INVPART").Rows(i).Item("PST") * nDiscPer
                        nExtraParts = nExtraParts + nEhfParts
                        nEhfParts = tempDataSet.Tables("INVPART").Rows(i).Item("GST") * nDiscPer
                        nExtraPartsGst = nExtraPartsGst + nEhfParts
                    End If
                End If

                ' Parts and taxes are summed at full price. The discount is kept apart in nDisc
                ' and subtracted from the subtotal and the tax totals afterwards.
                nParts = nParts + tempDataSet.Tables("INVPART").Rows(i).Item("PRICE")
                nPst = nPst + tempDataSet.Tables("INVPART").Rows(i).Item("PST")

                nOtherTax1 = nOtherTax1 + tempDataSet.Tables("INVPART").Rows(i).Item("OTHERTAX1")
                nOtherTax2 = nOtherTax2 + tempDataSet.Tables("INVPART").Rows(i).Item("OTHERTAX2")
                nOtherTax3 = nOtherTax3 + tempDataSet.Tables("INVPART").Rows(i).Item("OTHERTAX3")
                nOtherTax4 = nOtherTax4 + tempDataSet.Tables("INVPART").Rows(i).Item("OTHERTAX4")

                nGst = nGst + tempDataSet.Tables("INVPART").Rows(i).Item("GST")
                nLevy = nLevy + tempDataSet.Tables("INVPART").Rows(i).Item("LEVY")
            Next i

            tempDataSet.Dispose()

            OKFlag = True
            tempDataSet = New DataSet
            oSql = "SELECT INVOICE, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, SUPYN"
            oSql = oSql.ToString & " FROM INVLAB WHERE INVOICE = " & nInvoice

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "INVLAB")
                    OKFlag = False

                    tempAdapter.Dispose() 'Dispose of this DataAdapter

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Detail - Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        Return False
                    End If
                End Try
            Loop


            ' Labour lines follow the same discount rule as parts, gated by LABOURDISCOUNT,
            ' feeding nExtraLab and nExtraLabGst.
            For i = 0 To tempDataSet.Tables("INVLAB").Rows.Count - 1

                'labour disc
                If lLabourDiscount = True Then
                    nOrigSubTot = tempDataSet.Tables("INVLAB").Rows(i).Item("PRICE")
                    If nDiscPer > 0 Then
                        nEhfParts = nOrigSubTot * nDiscPer
                        nDisc = nDisc + nEhfParts
                        nEhfParts = tempDataSet.Tables("INVLAB").Rows(i).Item("PST") * nDiscPer
                        nExtraLab = nExtraLab + nEhfParts
                        nEhfParts = tempDataSet.Tables("INVLAB").Rows(i).Item("GST") * nDiscPer
                        nExtraLabGst = nExtraLabGst + nEhfParts
                    End If
                End If

                ' Only labour lines flagged SUPYN enter the supplies base. Every line still counts
                ' in nLabour and its taxes.
                If tempDataSet.Tables("INVLAB").Rows(i).Item("SUPYN") = True Then
                    nSupplies = nSupplies + tempDataSet.Tables("INVLAB").Rows(i).Item("PRICE")
                End If
                nLabour = nLabour + tempDataSet.Tables("INVLAB").Rows(i).Item("PRICE")
                nPst = nPst + tempDataSet.Tables("INVLAB").Rows(i).Item("PST")
                nOtherTax1 = nOtherTax1 + tempDataSet.Tables("INVLAB").Rows(i).Item("OTHERTAX1")
                nOtherTax2 = nOtherTax2 + tempDataSet.Tables("INVLAB").Rows(i).Item("OTHERTAX2")
                nOtherTax3 = nOtherTax3 + tempDataSet.Tables("INVLAB").Rows(i).Item("OTHERTAX3")
                nOtherTax4 = nOtherTax4 + tempDataSet.Tables("INVLAB").Rows(i).Item("OTHERTAX4")

                nGst = nGst + tempDataSet.Tables("INVLAB").Rows(i).Item("GST")

            Next i

            tempDataSet.Dispose()

            OKFlag = True
            tempDataSet = New DataSet
            oSql = "SELECT INVOICE, SUBTOT, PST, GST"
            oSql = oSql.ToString & " FROM INVCALL WHERE INVOICE = " & nInvoice

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "INVCALL")
                    OKFlag = False

                    tempAdapter.Dispose() 'Dispose of this DataAdapter

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Service Calls Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        Return False
                    End If
                End Try
            Loop


            ' Service calls add their SUBTOT, PST and GST. They share neither in the discount nor
            ' in the supplies base.
            For i = 0 To tempDataSet.Tables("INVCALL").Rows.Count - 1
                nServiceCall = nServiceCall + tempDataSet.Tables("INVCALL").Rows(i).Item("SUBTOT")
                nPst = nPst + tempDataSet.Tables("INVCALL").Rows(i).Item("PST")
                nGst = nGst + tempDataSet.Tables("INVCALL").Rows(i).Item("GST")
            Next i

            tempDataSet.Dispose()

            nParts = Math.Round(nParts, 2)
            nLabour = Math.Round(nLabour, 2)
            nSupplies = Math.Round(nSupplies, 2)
            nDisc = Math.Round(nDisc, 2)

            ' The discounted share of line GST and PST is taken off here. Continuing the example,
            ' GST 5.00 becomes 4.50 and PST 7.00 becomes 6.30.
            nGst = nGst - nExtraLabGst
            nGst = nGst - nExtraPartsGst
            nGst = Math.Round(nGst, 2)

            nPst = nPst - nExtraLab
            nPst = nPst - nExtraParts
            nPst = Math.Round(nPst, 2)
            nOtherTax1 = Math.Round(nOtherTax1, 2)
            nOtherTax2 = Math.Round(nOtherTax2, 2)
            nOtherTax3 = Math.Round(nOtherTax3, 2)
            nOtherTax4 = Math.Round(nOtherTax4, 2)
            nLevy = Math.Round(nLevy, 2)
            nServiceCall = Math.Round(nServiceCall, 2)

            ' The subtotal is parts plus labour plus service calls, with the discount taken off
            ' next. In the example, 100.00 of parts and a 10.00 discount leave 90.00 before
            ' supplies and levy.
            nSubTot = nParts + nLabour + nServiceCall
            nSubTot = Math.Round(nSubTot, 2)

            nSubTot = nSubTot - nDisc

            nTemp = 0
            ' With no discount the supplies base is used as is; with a discount the whole nDisc is
            ' taken off the base first. In both cases SupYn False keeps a positive Supplies amount
            ' already on the header and otherwise gives 0.
            If nDiscPer = 0 Then
                If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "SupYn") = False Then
                    If DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Supplies") > 0 Then
                        nTemp = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Supplies")
                    End If
                Else
                    ' Same rule as the work order: labour-only base when SUPPLYLABOUR is on, parts
                    ' plus flagged labour otherwise, capped at MAXSUP.
                    If lSupLabour = True Then
                        nTemp = nSupplies * nSupRate
                        If nTemp > nSupMax Then
                            nTemp = nSupMax
                        End If
                    Else
                        nTemp = (nParts + nSupplies) * nSupRate
                        If nTemp > nSupMax Then
                            nTemp = nSupMax
                        End If
                    End If
                End If
            Else
                If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "SupYn") = False Then
                    If DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Supplies") > 0 Then
                        nTemp = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Supplies")
                    End If
                Else
                    ' Example with a discount: flagged labour 100.00, nDisc 10.00 and SUPRATE 0.05
                    ' give (100 − 10) × 0.05 = 4.50, below any cap of 10.00.
                    If lSupLabour = True Then
                        nTemp = nSupplies - nDisc
                        nTemp = nTemp * nSupRate
                        If nTemp > nSupMax Then
                            nTemp = nSupMax
                        End If
                    Else
                        ' With SUPPLYLABOUR off, the base is parts plus flagged labour less the
                        ' discount, for instance (200 + 100 − 10) × 0.05 = 14.50, then capped at
                        ' MAXSUP.
                        nTemp = nSupplies + nParts
                        nTemp = nTemp - nDisc
                        nTemp = nTemp * nSupRate
                        If nTemp > nSupMax Then
                            nTemp = nSupMax
                        End If
                    End If
                End If
            End If

            ' The supplies charge is rounded to cents before the taxes on it are worked out, so
            ' those taxes come from the rounded figure.
            nTemp = Math.Round(nTemp, 2)

            nSubTot = nSubTot + nTemp
            nPstAmt = 0
            ' PST on supplies is charged only when the header's ChgPst flag is set; GST on
            ' supplies is charged regardless.
            If lChgPst = True Then
                nPstAmt = nTemp * nPstRate
                nPstAmt = Math.Round(nPstAmt, 2)
            End If

            ' The levy joins the subtotal after supplies and carries no tax in this method.
            nSubTot = nSubTot + nLevy
            nSubTot = Math.Round(nSubTot, 2)

            ' For example, supplies 4.50 at a GST rate of 0.05 give 0.225, which rounds to 0.22 or
            ' 0.23 depending on the stored double. That amount is added into the Gst field and the
            ' Total.
            nEhfParts = nTemp * nGstRate
            nEhfParts = Math.Round(nEhfParts, 2)

            nGst = Math.Round(nGst, 2)
            nPst = Math.Round(nPst, 2)
            nPstAmt = Math.Round(nPstAmt, 2)

            nEhfParts = Math.Round(nEhfParts, 2)

            ' All header fields are written under one lock and posted together. If the lock fails,
            ' none is written.
            If DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") = True Then
                SysVar.TInvoiceTable.PutDouble("Parts", nParts)
                SysVar.TInvoiceTable.PutDouble("Labour", nLabour)

                SysVar.TInvoiceTable.PutDouble("Supplies", nTemp)
                SysVar.TInvoiceTable.PutDouble("SubTot", nSubTot)
                ' The stored Gst and Pst include the taxes on the supplies charge, so they differ
                ' from the plain sums of the line taxes.
                SysVar.TInvoiceTable.PutDouble("Gst", nGst + nEhfParts)
                SysVar.TInvoiceTable.PutDouble("Pst", nPst + nPstAmt)
                SysVar.TInvoiceTable.PutDouble("OtherTax1", nOtherTax1)
                SysVar.TInvoiceTable.PutDouble("OtherTax2", nOtherTax2)
                SysVar.TInvoiceTable.PutDouble("OtherTax3", nOtherTax3)
                SysVar.TInvoiceTable.PutDouble("OtherTax4", nOtherTax4)
                SysVar.TInvoiceTable.PutDouble("Levy", nLevy)
                SysVar.TInvoiceTable.PutDouble("ServiceCall", nServiceCall)
                ' The header's Interest is added to Total but never to SubTot, so SubTot plus the
                ' taxes falls short of Total by the interest.
                nSubTot = nSubTot + nGst + nPst + DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Interest") + nPstAmt + nOtherTax1 + nOtherTax2 + nOtherTax3 + nOtherTax4 + nEhfParts
                nSubTot = Math.Round(nSubTot, 2)
                SysVar.TInvoiceTable.PutDouble("Total", nSubTot)
                ' Any recorded payment is wiped: Amt_Paid becomes 0 and OutSTand the full Total.
                ' PostInvoiceBalanceAmt is the method here that rebuilds both from TRANS.
                SysVar.TInvoiceTable.PutDouble("Amt_Paid", 0)

                SysVar.TInvoiceTable.PutDouble("OutSTand", nSubTot)
                SysVar.TInvoiceTable.PutDouble("Discount", nDisc)
                ' Status is set to DUE only for a positive Total. A zero or credit Total keeps
                ' whatever Status the header already had.
                If nSubTot > 0 Then
                    SysVar.TInvoiceTable.PutString("Status", "DUE")
                End If
                ' Each rebuild stamps the session user and the current time as the last change.
                SysVar.TInvoiceTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                SysVar.TInvoiceTable.PutDateTime("ChgDate", Now)
                SysVar.TInvoiceTable.Post()
                SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
            End If

        End If


        ' True is also returned when the header was not found or could not be locked; only a
        ' cancelled read returns False.
        TotalInvoiceDetailRecords = True
    End Function

    ''' <summary>
    ''' Rebuilds a work order header from WOPART and WOLAB using the order date's tax rates. There
    ''' is no discount and no service-call step. A rate-based supplies charge needs both the
    ''' header's SupYn and the CHKSUPPLY setting on, and the levy counts in the subtotal from the
    ''' start.
    ''' </summary>
    Public Function TotalWorkOrderDetailRecords(ByVal nWoNum As Long) As Boolean

        ' Nothing is read or written unless the header is found, and True is returned either way.
        ' Only a cancelled read returns False.
        If SysVar.TWOrderTable.Find("ORDERNUM:" & nWoNum, "WORDER_ORDERNUM", False, False) = True Then
            Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
            Dim OKFlag As Boolean, i As Integer
            Dim oSql As String

            Dim nSubTot, nTemp, nParts As Double
            Dim nPst, nGst, nLabour As Double
            Dim nOtherTax1, nOtherTax2, nOtherTax3, nOtherTax4 As Double
            Dim nLevy, nSupplies, nPstAmt, nSupGst As Double
            ' Today is the default date for rate selection and is replaced when OrdDate is set.
            Dim dWoDate As Date = Now.Date
            Dim lChgPst, lSupLabour, lChkSupply As Boolean
            Dim nSupRate, nSupMax, nGstRate, nPstRate As Double

            ' ChgPst on the work order header decides whether PST is charged on the supplies
            ' amount.
            lChgPst = DBFOpen.GetBooleanData(SysVar.TWOrderTable, "ChgPst")
            lSupLabour = False
            lChkSupply = False

            If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
                dWoDate = SysVar.TWOrderTable.Get("OrdDate").Value
            End If

            OKFlag = True
            oSql = "SELECT GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, SUPPLYLABOUR, SUPRATE, MAXSUP, CHKSUPPLY FROM SYSVALUE"

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "SYSVALUE")
                    OKFlag = False

                    tempAdapter.Dispose()

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        Return False
                    End If
                End Try
            Loop

            For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
                If IsDBNull(tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTDATE")) = False Then
                    If dWoDate.Date >= CDate(tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTDATE")).Date Then
                        nGstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTRATE")
                    Else
                        nGstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OLDGSTRATE")
                    End If
                Else
                    nGstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTRATE")
                End If


                If IsDBNull(tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTDATE")) = False Then
                    If dWoDate.Date >= CDate(tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTDATE")).Date Then
                        nPstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTRATE")
                    Else
                        nPstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OLDPSTRATE")
                    End If
                Else
                    nPstRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTRATE")
                End If

                ' CHKSUPPLY is read only by this method. It gates the rate-based supplies charge
                ' computed below.
                lChkSupply = tempDataSet.Tables("SYSVALUE").Rows(i).Item("CHKSUPPLY")
                lSupLabour = tempDataSet.Tables("SYSVALUE").Rows(i).Item("SUPPLYLABOUR")
                nSupRate = tempDataSet.Tables("SYSVALUE").Rows(i).Item("SUPRATE")
                nSupMax = tempDataSet.Tables("SYSVALUE").Rows(i).Item("MAXSUP")
            Next i

            tempDataSet.Dispose()

            nParts = 0
            nLabour = 0
            nOtherTax1 = 0
            nOtherTax2 = 0
            nOtherTax3 = 0
            nOtherTax4 = 0
            nGst = 0
            nPst = 0
            nLevy = 0
            nSupplies = 0

            OKFlag = True
            tempDataSet = New DataSet
            oSql = "SELECT ORDERNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, LEVY, SUPYN"
            oSql = oSql.ToString & " FROM WOPART WHERE ORDERNUM = " & nWoNum

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "WOPART")
                    OKFlag = False

                    tempAdapter.Dispose() 'Dispose of this DataAdapter

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Detail - Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        Return False
                    End If
                End Try
            Loop

            For i = 0 To tempDataSet.Tables("WOPART").Rows.Count - 1
                nParts = nParts + tempDataSet.Tables("WOPART").Rows(i).Item("PRICE")
                nPst = nPst + tempDataSet.Tables("WOPART").Rows(i).Item("PST")
                nOtherTax1 = nOtherTax1 + tempDataSet.Tables("WOPART").Rows(i).Item("OTHERTAX1")
                nOtherTax2 = nOtherTax2 + tempDataSet.Tables("WOPART").Rows(i).Item("OTHERTAX2")
                nOtherTax3 = nOtherTax3 + tempDataSet.Tables("WOPART").Rows(i).Item("OTHERTAX3")
                nOtherTax4 = nOtherTax4 + tempDataSet.Tables("WOPART").Rows(i).Item("OTHERTAX4")
                nGst = nGst + tempDataSet.Tables("WOPART").Rows(i).Item("GST")
                nLevy = nLevy + tempDataSet.Tables("WOPART").Rows(i).Item("LEVY")
            Next i

            tempDataSet.Dispose()

            OKFlag = True
            tempDataSet = New DataSet
            oSql = "SELECT ORDERNUM, PRICE, PST, GST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, SUPYN"
            oSql = oSql.ToString & " FROM WOLAB WHERE ORDERNUM = " & nWoNum

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "WOLAB")
                    OKFlag = False

                    tempAdapter.Dispose() 'Dispose of this DataAdapter

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Detail - Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        Return False
                    End If
                End Try
            Loop

            ' As with invoices, only flagged labour lines build the supplies base, while every
            ' line counts toward labour and tax totals.
            For i = 0 To tempDataSet.Tables("WOLAB").Rows.Count - 1
                If tempDataSet.Tables("WOLAB").Rows(i).Item("SUPYN") = True Then
                    nSupplies = nSupplies + tempDataSet.Tables("WOLAB").Rows(i).Item("PRICE")
                End If
                nLabour = nLabour + tempDataSet.Tables("WOLAB").Rows(i).Item("PRICE")
                nPst = nPst + tempDataSet.Tables("WOLAB").Rows(i).Item("PST")

                nOtherTax1 = nOtherTax1 + tempDataSet.Tables("WOLAB").Rows(i).Item("OTHERTAX1")
                nOtherTax2 = nOtherTax2 + tempDataSet.Tables("WOLAB").Rows(i).Item("OTHERTAX2")
                nOtherTax3 = nOtherTax3 + tempDataSet.Tables("WOLAB").Rows(i).Item("OTHERTAX3")
                nOtherTax4 = nOtherTax4 + tempDataSet.Tables("WOLAB").Rows(i).Item("OTHERTAX4")

                nGst = nGst + tempDataSet.Tables("WOLAB").Rows(i).Item("GST")
            Next i

            tempDataSet.Dispose()

            nParts = Math.Round(nParts, 2)
            nLabour = Math.Round(nLabour, 2)
            nGst = Math.Round(nGst, 2)
            nPst = Math.Round(nPst, 2)
            nOtherTax1 = Math.Round(nOtherTax1, 2)
            nOtherTax2 = Math.Round(nOtherTax2, 2)
            nOtherTax3 = Math.Round(nOtherTax3, 2)
            nOtherTax4 = Math.Round(nOtherTax4, 2)
            nLevy = Math.Round(nLevy, 2)
            nSupplies = Math.Round(nSupplies, 2)

            ' Unlike the invoice rebuild, the levy is part of the subtotal here before supplies
            ' are added. Supplies are still charged on parts and labour only, never on the levy.
            nSubTot = nParts + nLabour + nLevy
            nSubTot = Math.Round(nSubTot, 2)

            nTemp = 0

            ' SupYn False keeps a positive Supplies amount already on the header and otherwise
            ' gives 0. SupYn True with CHKSUPPLY off also gives 0.
            If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "SupYn") = False Then
                If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Supplies") > 0 Then
                    nTemp = DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Supplies")
                End If
            Else
                ' Example with SUPRATE 0.05 and MAXSUP 10: flagged labour 100.00 alone gives 5.00
                ' when SUPPLYLABOUR is on.
                If lChkSupply = True Then
                    If lSupLabour = True Then
                        nTemp = nSupplies * nSupRate
                        If nTemp > nSupMax Then
                            nTemp = nSupMax
                        End If
                    Else
                        ' With SUPPLYLABOUR off, parts 200.00 and flagged labour 100.00 give
                        ' 15.00, which the cap lowers to 10.00.
                        nTemp = (nParts + nSupplies) * nSupRate
                        If nTemp > nSupMax Then
                            nTemp = nSupMax
                        End If
                    End If
                End If
            End If


            nTemp = Math.Round(nTemp, 2)

            nSubTot = nSubTot + nTemp
            nPstAmt = 0
            ' PST on supplies follows the header's ChgPst flag, while GST on supplies is added
            ' regardless.
            If lChgPst = True Then
                nPstAmt = nTemp * nPstRate
                nPstAmt = Math.Round(nPstAmt, 2)
            End If
            ' GST on supplies uses the rate chosen for the order date, e.g. 10.00 at 0.05 adds
            ' 0.50 to the stored Gst.
            nSupGst = nTemp * nGstRate
            nSupGst = Math.Round(nSupGst, 2)
            nSubTot = Math.Round(nSubTot, 2)

            ' A failed lock leaves every header field as it was.
            If DBFOpen.LockRecord(SysVar.TWOrderTable, "Work Order Header Record") = True Then
                SysVar.TWOrderTable.PutDouble("Parts", nParts)
                SysVar.TWOrderTable.PutDouble("Labour", nLabour)
                SysVar.TWOrderTable.PutDouble("Levy", nLevy)

                SysVar.TWOrderTable.PutDouble("Supplies", nTemp)
                SysVar.TWOrderTable.PutDouble("SubTot", nSubTot)
                SysVar.TWOrderTable.PutDouble("Gst", nGst + nSupGst)
                SysVar.TWOrderTable.PutDouble("Pst", nPst + nPstAmt)
                SysVar.TWOrderTable.PutDouble("OtherTax1", nOtherTax1)
                SysVar.TWOrderTable.PutDouble("OtherTax2", nOtherTax2)
                SysVar.TWOrderTable.PutDouble("OtherTax3", nOtherTax3)
                SysVar.TWOrderTable.PutDouble("OtherTax4", nOtherTax4)
                SysVar.TWOrderTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                SysVar.TWOrderTable.PutDateTime("ChgDate", Now)

                ' Total is the subtotal (parts, labour, levy, supplies) plus the line taxes, the
                ' supplies PST and GST, and the four other taxes, rounded once.
                nSubTot = nSubTot + nGst + nPst + nPstAmt + nOtherTax1 + nOtherTax2 + nOtherTax3 + nOtherTax4 + nSupGst
                nSubTot = Math.Round(nSubTot, 2)

                SysVar.TWOrderTable.PutDouble("Total", nSubTot)

                SysVar.TWOrderTable.Post()
                SysVar.TWOrderTable.Unlock(SysVar.TWOrderTable.CurrentRow.RowId)
            End If

        End If

        TotalWorkOrderDetailRecords = True

    End Function

    ''' <summary>
    ''' Pads a number with leading zeros to four characters: 7 gives "0007", 42 gives "0042", and
    ''' 12345 is returned unchanged because only lengths 1 to 3 are padded.
    ''' </summary>
    Public Function AddZeroToIns(ByVal nId As Long) As String
        Dim cReturn As String
        ' Str puts a leading space before positive numbers, so the Trim is needed before the
        ' length test.
        cReturn = Str(nId).ToString.Trim
        cReturn = cReturn.ToString.Trim
        Select Case cReturn.ToString.Length
            Case 1
                cReturn = "000" & cReturn.Trim
            Case 2
                cReturn = "00" & cReturn.Trim
            Case 3
                cReturn = "0" & cReturn.Trim
        End Select

        Return (cReturn.ToString)
    End Function

    ''' <summary>
    ''' Returns the part's FLEETPRICE when lF is True and its PRICE otherwise. An unknown part
    ''' number, or a cancelled read, gives 0.
    ''' </summary>
    Public Function GetPartsPSTAmt(ByVal cPartNo As String, ByVal lF As Boolean) As Double
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String
        Dim nAmount As Double

        nAmount = 0

        cPartNo = cPartNo.ToString.Trim
        ' Part numbers are trimmed, upper-cased and padded to 20 characters before the lookup.
        cPartNo = FillInSpace(cPartNo.ToString, 20)

        OKFlag = True
        oSql = "SELECT PARTNO, FLEETPRICE, PRICE FROM PARTS WHERE PARTNO = " & PrepareStr(cPartNo.ToString)

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "PARTS")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("PARTS")
                End If
            End Try
        Loop

        ' The value is converted implicitly to Double, so a null price column would not convert;
        ' the lookup relies on the stored prices being set.
        For i = 0 To tempDataSet.Tables("PARTS").Rows.Count - 1
            If lF = True Then
                nAmount = tempDataSet.Tables("PARTS").Rows(i).Item("FLEETPRICE")
            Else
                nAmount = tempDataSet.Tables("PARTS").Rows(i).Item("PRICE")
            End If
        Next i

        tempDataSet.Dispose()

        GetPartsPSTAmt = nAmount
    End Function

    ''' <summary>
    ''' Returns the labour code's FLEETPSTAMT when lF is True and its PSTAMT otherwise. An unknown
    ''' code, or a cancelled read, gives 0.
    ''' </summary>
    Public Function GetLabourPSTAmt(ByVal cLabNo As String, ByVal lF As Boolean) As Double
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String
        Dim nAmount As Double

        nAmount = 0

        cLabNo = cLabNo.ToString.Trim
        cLabNo = FillInSpace(cLabNo.ToString, 20)

        OKFlag = True
        oSql = "SELECT LABNO, FLEETPSTAMT, PSTAMT FROM LABOUR WHERE LABNO = " & PrepareStr(cLabNo.ToString)

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "LABOUR")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labour Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("LABOUR")
                End If
            End Try
        Loop

        ' With duplicate LABNO rows the last one read wins, just as in the other single-record
        ' lookups here.
        For i = 0 To tempDataSet.Tables("LABOUR").Rows.Count - 1
            If lF = True Then
                nAmount = tempDataSet.Tables("LABOUR").Rows(i).Item("FLEETPSTAMT")
            Else
                nAmount = tempDataSet.Tables("LABOUR").Rows(i).Item("PSTAMT")
            End If
        Next i

        tempDataSet.Dispose()

        GetLabourPSTAmt = nAmount

    End Function

    ''' <summary>
    ''' A date passes when it falls strictly after the fixed lower bound held in ePDate (that day
    ''' itself fails) and no later than today plus 15 years. The time of day is ignored on both
    ''' sides.
    ''' </summary>
    Public Function CheckDateIsvalid(ByVal dCallDate As Date) As Boolean
        CheckDateIsvalid = True

        Dim ePDate As Date = CDate("January 1, 1980")
        Dim sPDate As Date = Now
        sPDate = sPDate.Date
        ' The upper bound moves with the clock, so a date that passes today may fail on a later
        ' run only if the window shrinks. In practice it grows by one day each day.
        Dim eCDate As Date = sPDate.AddYears(15)

        If dCallDate.Date > ePDate.Date Then
            If dCallDate.Date > eCDate.Date Then
                CheckDateIsvalid = False
            End If
        Else
            CheckDateIsvalid = False
        End If
    End Function

    ''' <summary>
    ''' Full month name, two-digit day and four-digit year, with the month name in English
    ''' (invariant culture).
    ''' </summary>
    Public Function RetDBDateFormat(ByVal dRetDate As Date) As String
        Return (dRetDate.Date.ToString("MMMM dd yyyy", System.Globalization.CultureInfo.InvariantCulture))
    End Function

    ''' <summary>
    ''' Gives the day's date in the same invariant "MMMM dd yyyy" form as RetDBDateFormat, followed
    ''' by the last second of that day. Any time carried by dRetDate is dropped first.
    ''' </summary>
    Public Function RetDBDateFormatTime(ByVal dRetDate As Date) As String
        Dim cDateText As String
        cDateText = dRetDate.Date.ToString("MMMM dd yyyy", System.Globalization.CultureInfo.InvariantCulture)
        ' The appended text is fixed, so the result always names 11:59:59 PM of the given day.
        cDateText = cDateText.ToString & " 11:59:59 PM"
        Return (cDateText.ToString)
    End Function

    ''' <summary>
    ''' Start-of-day twin of RetDBDateFormatTime: the same invariant date text followed by "
    ''' 00:00:00 AM".
    ''' </summary>
    Public Function RetDBFromDateFormatTime(ByVal dRetDate As Date) As String
        Dim cDateText As String
        cDateText = dRetDate.Date.ToString("MMMM dd yyyy", System.Globalization.CultureInfo.InvariantCulture)
        cDateText = cDateText.ToString & " 00:00:00 AM"
        Return (cDateText.ToString)
    End Function
    ''' <summary>
    ''' Returns the last day of dToDate's month at midnight. DaysInMonth accounts for leap years, so
    ''' a February date in a leap year gives the 29th.
    ''' </summary>
    Public Function GetLastDatoftheMonth(ByVal dToDate As Date) As Date
        Dim nDaysInMonth As Integer = DateTime.DaysInMonth(dToDate.Year, dToDate.Month)
        GetLastDatoftheMonth = DateSerial(dToDate.Year, dToDate.Month, nDaysInMonth)
        GetLastDatoftheMonth = GetLastDatoftheMonth.Date
    End Function

    ''' <summary>
    ''' Relies on the MailAddress constructor to parse the text. Any exception, from an empty, null
    ''' or malformed string, gives False. Forms that MailAddress itself accepts, such as a display
    ''' name with the address in angle brackets, give True.
    ''' </summary>
    Public Function ValidateEmail(ByVal strCheck As String) As Boolean
        Try
            Dim M As New System.Net.Mail.MailAddress(strCheck)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the CompLogo blob from the first SYSVALUE row to Logo.Bmp in the user data folder.
    ''' Errors from the write are ignored, and True is always returned.
    ''' </summary>
    Public Function LoadSysLogoFile() As Boolean
        ' First positions the system table on its first row, and GetToFile then copies that row's
        ' CompLogo.
        SysVar.TSysValueTable.First()
        Dim lCanRead As Boolean = File.Exists(ReturnUserDataPath.ToString & "Logo.Bmp")
        Try
            SysVar.TSysValueTable.GetToFile("CompLogo", ReturnUserDataPath.ToString & "Logo.Bmp")
        Catch ex As Exception
        End Try

        LoadSysLogoFile = True
    End Function

    ''' <summary>
    ''' Sums the TOTAL of every PARTRDET line for the return, writes that sum into the PARTRET
    ''' header's AMOUNT, and returns it. A cancelled read returns 0 and writes nothing.
    ''' </summary>
    Public Function PartRetAmount(ByVal nRetNum As Long) As Double
        Dim nTotal As Double = 0
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String

        OKFlag = True

        oSql = "SELECT RETNUM, TOTAL FROM PARTRDET WHERE RETNUM = " & nRetNum

        Do While OKFlag = True
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "PARTRDET")
                OKFlag = False

                tempAdapter.Dispose() 'Dispose of this DataAdapter

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Return Header Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Return nTotal
                End If
            End Try
        Loop
        ' The sum is not rounded before it is stored and returned, so it keeps whatever float
        ' residue the line totals carry.
        For i = 0 To tempDataSet.Tables("PARTRDET").Rows.Count - 1
            nTotal = nTotal + tempDataSet.Tables("PARTRDET").Rows(i).Item("TOTAL")
        Next i
        tempDataSet.Dispose()

        ' A failure of the update is shown, but the computed total is still returned, so callers
        ' cannot tell from the result whether the header was updated.
        Try
            'Define VistaDBDataAdapter object and set its update to Update command
            Dim vDataAdapter = New VistaDBDataAdapter With {
                .UpdateCommand = New VistaDBCommand("UPDATE PARTRET SET AMOUNT = " & nTotal & " WHERE RETNUM = " & nRetNum, SysVar.TConn)
            }
            'Execute the update command
            vDataAdapter.UpdateCommand.ExecuteNonQuery()
            'Dispose of this DataAdapter
            vDataAdapter.Dispose()
        Catch SBSException As Exception
            MsgBox(SBSException.Message, MsgBoxStyle.Critical, "Part Returns Database Connection - SQL Error")
        End Try
        Return nTotal
    End Function

    ''' <summary>
    ''' Trims, upper-cases and right-pads with spaces to nLen. For example, "ab12" with 20 gives
    ''' "AB12" followed by 16 spaces. Longer text is not cut, and blank text stays empty. This
    ''' padded form is what the lookups here compare against CUST_ID, PARTNO, LABNO, CATCODE and
    ''' GRIDNAME.
    ''' </summary>
    Public Function FillInSpace(ByVal cD As String, ByVal nLen As Integer) As String
        Dim cTemp As String
        cTemp = cD.ToString.Trim.ToUpper
        If cTemp.ToString.Length > 0 Then
            ' Only text shorter than nLen is padded, so an input of exactly nLen or more
            ' characters comes back trimmed and upper-cased but otherwise as given.
            If cTemp.ToString.Length < nLen Then
                cTemp = cTemp.ToString & Space(nLen - cTemp.ToString.Length)
            End If
        End If
        Return (cTemp.ToString)
    End Function

    ''' <summary>
    ''' Same padding as FillInSpace but keeps the original letter case, for values whose case must
    ''' be preserved.
    ''' </summary>
    Public Function FillInSpaceAsIs(ByVal cD As String, ByVal nLen As Integer) As String
        Dim cTemp As String

        cTemp = cD.ToString.Trim

        If cTemp.ToString.Length > 0 Then
            If cTemp.ToString.Length < nLen Then
                cTemp = cTemp.ToString & Space(nLen - cTemp.ToString.Length)
            End If
        End If
        Return (cTemp.ToString)
    End Function

    ''' <summary>
    ''' Recomputes the customer's balance from open invoices and stores it in CUSTOMER.BALANCE,
    ''' which GetCustomerBalance later reads. A blank ID does nothing, and the result is always
    ''' True.
    ''' </summary>
    Public Function UpdateCreditLimit(ByVal cCust As String) As Boolean
        If cCust.ToString.Trim.Length > 0 Then
            cCust = cCust.ToString.Trim
            ' The trimmed ID is passed to GetCurrCustomerBalance, which pads it itself. It is
            ' padded here separately for the UPDATE.
            Dim nBalance As Double = GetCurrCustomerBalance(cCust.ToString)
            Dim oSql As String
            cCust = FillInSpace(cCust.ToString, 20)
            'Update Balance
            oSql = "UPDATE CUSTOMER SET BALANCE = " & nBalance & " WHERE CUST_ID = " & PrepareStr(cCust.ToString)

            Try
                'Define VistaDBDataAdapter object and set its update to Update command
                Dim vDataAdapter = New VistaDBDataAdapter With {
                    .UpdateCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)
                }
                'Execute the update command
                vDataAdapter.UpdateCommand.ExecuteNonQuery()

                'Dispose of this DataAdapter
                vDataAdapter.Dispose()

            Catch SBSException As Exception
                MsgBox(SBSException.Message, MsgBoxStyle.Critical, "Customer Update Database Connection - SQL Error")
            End Try
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' Adds up OUTSTAND over the customer's invoices that are due, closed, not voided and not bad
    ''' debt, rounded to cents. The wait cursor stays up for the whole query.
    ''' </summary>
    Public Function GetCurrCustomerBalance(ByVal cCust As String) As Double
        Cursor.Current = Cursors.WaitCursor
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String
        Dim nBalance As Double = 0

        ' IDs shorter than 20 characters are padded and upper-cased. An ID of 20 or more
        ' characters is used exactly as passed, without trimming or upper-casing.
        If cCust.ToString.Length < 20 Then
            cCust = FillInSpace(cCust.ToString, 20)
        End If

        ' STATUS is compared with 'DUE ' including its trailing space. The match depends on STATUS
        ' holding that exact text.
        oSql = "SELECT CUST_ID, STATUS, INVSTAT, VOID, BADDEBT, OUTSTAND FROM INVOICE WHERE STATUS = 'DUE ' AND CUST_ID = " & PrepareStr(cCust.ToString)
        ' Bad-debt invoices are left out, so money owed on them does not count in the balance this
        ' method returns.
        oSql = oSql & " AND BADDEBT = False AND INVSTAT = 'CLOSED' AND VOID = False"
        OKFlag = True
        tempDataSet = New DataSet
        Do While OKFlag = True
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "INVOICE")

                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                MsgBox(SBSException.Message, MsgBoxStyle.Critical, "A/R Transaction Database Connection - SQL Error")
            End Try

        Loop

        For i = 0 To tempDataSet.Tables("INVOICE").Rows.Count - 1
            nBalance = nBalance + tempDataSet.Tables("INVOICE").Rows(i).Item("OUTSTAND")
        Next i

        nBalance = Math.Round(nBalance, 2)
        tempDataSet.Dispose()

        GetCurrCustomerBalance = nBalance

        Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Returns the BALANCE stored on the customer record, which UpdateCreditLimit writes. It does
    ''' not recompute from invoices, so it is only as current as the last UpdateCreditLimit call.
    ''' </summary>
    Public Function GetCustomerBalance(ByVal cCust As String) As Double
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String
        Dim nBalance As Double = 0

        ' The same padding rule as GetCurrCustomerBalance applies: only IDs shorter than 20
        ' characters are padded and upper-cased.
        If cCust.ToString.Length < 20 Then
            cCust = FillInSpace(cCust.ToString, 20)
        End If
        oSql = "SELECT CUST_ID, BALANCE FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(cCust.ToString)
        OKFlag = True
        tempDataSet = New DataSet
        Do While OKFlag = True
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "CUSTOMER")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Transaction Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("CUSTOMER")
                End If
            End Try

        Loop

        For i = 0 To tempDataSet.Tables("CUSTOMER").Rows.Count - 1
            nBalance = tempDataSet.Tables("CUSTOMER").Rows(i).Item("BALANCE")
        Next i

        nBalance = Math.Round(nBalance, 2)
        tempDataSet.Dispose()

        GetCustomerBalance = nBalance
    End Function

    ''' <summary>
    ''' Returns the raw DUEDAYS setting with no fallback, so an unset value comes back as 0.
    ''' ReturnCustDueDays applies a default instead.
    ''' </summary>
    Public Function ReturnDueDays() As Double
        Dim nReturn As Double = DBFOpen.ReturnSysValueDouble("DUEDAYS")

        Return (nReturn)
    End Function

    ''' <summary>
    ''' Chooses the payment term in days. The customer's own DUEDAYS wins when positive, then the
    ''' system DUEDAYS, then 15. For example, a system value of 30 with a customer value of 0 gives
    ''' 30, and a customer value of 45 gives 45.
    ''' </summary>
    Public Function ReturnCustDueDays(ByVal cCust As String) As Double
        Dim nReturn As Double = DBFOpen.ReturnSysValueDouble("DUEDAYS")

        ' The 15-day fallback applies only when the system setting is exactly 0.
        If nReturn = 0 Then
            nReturn = 15
        End If

        If cCust.ToString.Trim.Length > 0 Then
            cCust = FillInSpace(cCust.ToString, 20)
            Dim nValue As Double = 0
            Dim oSql As String
            oSql = "SELECT CUST_ID, DUEDAYS FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(cCust.ToString)

            Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
            Dim OKFlag As Boolean, i As Integer
            OKFlag = True

            Do While OKFlag = True
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "CUSTOMER")
                    OKFlag = False

                    tempAdapter.Dispose()

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Transaction Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        OKFlag = False
                        tempDataSet.Tables.Add("CUSTOMER")
                    End If
                End Try
            Loop
            For i = 0 To tempDataSet.Tables("CUSTOMER").Rows.Count - 1
                nValue = tempDataSet.Tables("CUSTOMER").Rows(i).Item("DUEDAYS")
            Next i
            tempDataSet.Dispose()

            ' Only a positive customer value overrides. A zero, or a customer not found, keeps the
            ' system or default term.
            If nValue > 0 Then
                nReturn = nValue
            End If
        End If

        Return (nReturn)
    End Function

    ''' <summary>
    ''' Returns the default interest rate as a fraction. Stored values of 1 or more are read as
    ''' whole percents, so 18 gives 0.18, while 0.015 is already a fraction and stays 0.015.
    ''' </summary>
    Public Function ReturnDefIntRate() As Double
        Dim nInt As Double = 0
        nInt = DBFOpen.ReturnSysValueDouble("INTRATE")

        ' The cut at 1 means a stored 1 becomes 0.01, i.e. one percent, not one hundred.
        If nInt >= 1 Then
            nInt = nInt / 100
        End If

        Return (nInt)

    End Function

    ''' <summary>
    ''' Returns SYSVALUE's FLEETLABRATE when lFleet is True and LABRATE otherwise. With no row, or a
    ''' cancelled read, the result is 0.
    ''' </summary>
    Public Function ReturnDefLabDoll(ByVal lFleet As Boolean) As Double
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String
        Dim nAmount As Double = 0

        OKFlag = True
        oSql = "SELECT LABRATE, FLEETLABRATE FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            If lFleet = True Then
                nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("FLEETLABRATE")
            Else
                nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("LABRATE")
            End If
        Next i

        tempDataSet.Dispose()

        ReturnDefLabDoll = nAmount

    End Function

    ''' <summary>
    ''' Reads one numeric column of SYSVALUE, named by cFieldName, as a Long. With several rows the
    ''' last one read is returned, and with none the result is 0.
    ''' </summary>
    Private Function GetCurrentID(cFieldName As String) As Long
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String
        Dim nCustId As Long = 0

        OKFlag = True
        ' The column name is trimmed, upper-cased and concatenated into the SQL, so callers must
        ' pass an actual SYSVALUE column name.
        oSql = "SELECT " & cFieldName.ToString.Trim.ToUpper & " FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                MsgBox(SBSException.Message, MsgBoxStyle.Critical, "System Defaults Database Connection - SQL Error")
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            ' The value is converted implicitly to Long, so the named column must hold a whole
            ' number.
            nCustId = tempDataSet.Tables("SYSVALUE").Rows(i).Item(cFieldName.ToString.Trim.ToUpper)
        Next i

        tempDataSet.Dispose()

        Return (nCustId)
    End Function

    ''' <summary>
    ''' Writes nId into the named SYSVALUE column. The UPDATE has no WHERE clause, so every SYSVALUE
    ''' row gets the value.
    ''' </summary>
    Private Sub UpdateSysvalueIDField(cFieldName As String, nId As Long)
        Dim oSql As String

        ' As in GetCurrentID, the field name goes into the SQL as text after trim and
        ' upper-casing, and nId is a Long, so it is written as plain digits.
        oSql = "UPDATE SYSVALUE SET " & cFieldName.ToString.Trim.ToUpper & " = " & nId

        Try
            'Define VistaDBDataAdapter object and set its update to Update command
            Using vDataAdapter = New VistaDBDataAdapter With {
                .UpdateCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)
            }

                'Execute the update command
                Using vDataAdapter.UpdateCommand
                    vDataAdapter.UpdateCommand.ExecuteNonQuery()
                End Using
            End Using

        Catch SBSException As Exception
            MsgBox(SBSException.Message, MsgBoxStyle.Critical, "System Defaults Database Connection - SQL Error")
        End Try
    End Sub

    ''' <summary>
    ''' Raises a counter column in the first SYSVALUE row by one and returns the new value. For
    ''' example, a stored 41 becomes 42, which is both written and returned. The read, the increment
    ''' and the write all happen through the table API under one row lock.
    ''' </summary>
    Public Function ReturnNextInt64Id(ByVal cTableName As String, ByVal cFieldName As String) As Long
        SysVar.TSysValueTable.First()

        ' The counter is read only while the row is locked.
        Do Until DBFOpen.LockRecord(SysVar.TSysValueTable, "System Defaults Record") = True
        Loop
        SysVar.TSysValueTable.First()

        ' The column name is trimmed and upper-cased before use, so callers may pass it in any
        ' case.
        Dim nReturn As Long = DBFOpen.GetInt64Data(SysVar.TSysValueTable, cFieldName.ToString.Trim.ToUpper)
        nReturn = nReturn + 1

        SysVar.TSysValueTable.PutInt64(cFieldName.ToString.Trim.ToUpper, nReturn)

        ' Post stores the new counter before Unlock releases the row. Reversing the two would
        ' release the lock before the new value is saved.
        SysVar.TSysValueTable.Post()
        SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)

        Return (nReturn)

    End Function

    ''' <summary>
    ''' Starts at the stored counter plus one and skips numbers already used in cDataFieldName of
    ''' either table. Example: a counter of 100, with 101 present in cTableName and 102 in
    ''' cTableName2, yields 103. Unlike ReturnNextInt64Id, the counter is read and written through
    ''' SQL without locking the SYSVALUE row.
    ''' </summary>
    Public Function ReturnNextInt64Id2(ByVal cTableName As String, ByVal cTableName2 As String, ByVal cSysFieldName As String, ByVal cDataFieldName As String) As Long
        Dim nReturn As Long = GetCurrentID(cSysFieldName.ToString.Trim.ToUpper)

        ' Each pass steps past a number found in cTableName, or else past one found in cTableName2.
        ' The loop ends on the first pass where neither table holds the current number.
        ' Found is never changed, so only Exit Do leaves the loop.
        nReturn = nReturn + 1
        ' Check if record exists before creating ID
        Dim Found As Boolean = True
        ' While there are records existing with the rowId, then go to the next value
        Do While Found = True

            ' Check if record exists in TableName
            If DBFOpen.CheckIfRecordExistsInt64(cTableName.ToString.Trim.ToUpper, cDataFieldName.ToString.Trim.ToUpper, nReturn) = True Then
                nReturn = nReturn + 1
                Continue Do
            End If
            ' Check if record exists in TableName2
            If DBFOpen.CheckIfRecordExistsInt64(cTableName2.ToString.Trim.ToUpper, cDataFieldName.ToString.Trim.ToUpper, nReturn) = True Then
                nReturn = nReturn + 1
            Else
                ' A stored counter of -1 gives a first candidate of 0, which is returned as 1 so
                ' that no ID of 0 is issued.
                If nReturn = 0 Then
                    nReturn = 1
                    Exit Do
                End If
                Exit Do
            End If
        Loop

        ' The stored counter becomes the number returned, so the next call begins its search one
        ' past it.
        UpdateSysvalueIDField(cSysFieldName.ToString.Trim.ToUpper, nReturn)

        Return (nReturn)
    End Function
    ''' <summary>
    ''' Single-table version of ReturnNextInt64Id2: starts at the stored counter plus one and steps
    ''' past numbers already present in cDataFieldName of cTableName. A counter of 50, with 51 and
    ''' 52 taken, yields 53.
    ''' </summary>
    Public Function ReturnNextInt64Id3(ByVal cTableName As String, ByVal cSysFieldName As String, ByVal cDataFieldName As String) As Long
        Dim nReturn As Long = GetCurrentID(cSysFieldName.ToString.Trim.ToUpper)

        nReturn = nReturn + 1

        ' Check if record exists before creating ID
        Dim Found As Boolean = True
        ' While there are records existing with the rowId, then go to the next value
        Do While Found = True

            ' Check if record exists in TableName
            If DBFOpen.CheckIfRecordExistsInt64(cTableName.ToString.Trim.ToUpper, cDataFieldName.ToString.Trim.ToUpper, nReturn) = True Then
                ' Each taken number costs one existence query, so a long run of used numbers means
                ' as many round trips.
                nReturn = nReturn + 1
            Else
                If nReturn = 0 Then
                    nReturn = 1
                    Exit Do
                End If
                Exit Do
            End If
        Loop

        ' The counter is saved through UpdateSysvalueIDField, which writes to every SYSVALUE row,
        ' without locking the row.
        UpdateSysvalueIDField(cSysFieldName.ToString.Trim.ToUpper, nReturn)

        Return (nReturn)
    End Function

    ''' <summary>
    ''' Returns a per-unit other-tax amount times nQty. OTHERTAXnAMT is tried first, and the
    ''' OTHERTAXn percent times the line price nPrice replaces it when positive. Example for TAX1
    ''' with OTHERTAX1AMT 2.00, OTHERTAX1 0 and nQty 3: the result is 6.00. Unknown keys and
    ''' non-positive settings give 0.
    ''' </summary>
    Public Function CalcOtherTax(ByVal cWhich As String, ByVal nQty As Double, ByVal nPrice As Double) As Double
        Dim nAmount As Double = 0
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String


        OKFlag = True

        oSql = "SELECT OTHERTAX1AMT, OTHERTAX2AMT, OTHERTAX3AMT, OTHERTAX4AMT, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4 FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            ' The percent test runs after the per-unit test in each branch, so when both settings
            ' are positive the percent result wins. OTHERTAX1AMT 2.00 with OTHERTAX1 0.05 on a
            ' price of 80.00 gives 4.00, not 2.00 per unit.
            Select Case cWhich.ToString.Trim.ToUpper
                Case "TAX1"
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1AMT") > 0 Then
                        nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1AMT") * nQty
                    End If
                    ' The percent is applied as a plain multiplier and the result is not rounded,
                    ' so a 5 percent tax must be stored as 0.05. Rounding is left to the caller.
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1") > 0 Then
                        nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1") * nPrice
                    End If
                Case "TAX2"
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2AMT") > 0 Then
                        nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2AMT") * nQty
                    End If
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2") > 0 Then
                        nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2") * nPrice
                    End If
                Case "TAX3"
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3AMT") > 0 Then
                        nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3AMT") * nQty
                    End If
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3") > 0 Then
                        nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3") * nPrice
                    End If
                Case "TAX4"
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4AMT") > 0 Then
                        nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4AMT") * nQty
                    End If
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4") > 0 Then
                        nAmount = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4") * nPrice
                    End If
            End Select
        Next i

        tempDataSet.Dispose()

        CalcOtherTax = nAmount

    End Function

    ''' <summary>
    ''' True when the session country, trimmed and upper-cased, exactly equals one of eight
    ''' spellings of the United States. Partial text such as "U S A" does not match.
    ''' </summary>
    Public Function RetIsItUS() As Boolean
        Dim cCode As String

        RetIsItUS = False

        ' iClientCountry is set by LoadDefaults from SYSVALUE.COUNTRY. Until LoadDefaults has run,
        ' the test sees whatever the session held before.
        cCode = SysVar.iClientCountry.ToString.Trim.ToUpper.ToString

        If cCode = "U.S" Then
            RetIsItUS = True
        ElseIf cCode = "U.S.A" Then
            RetIsItUS = True
        ElseIf cCode = "USA" Then
            RetIsItUS = True
        ElseIf cCode = "US" Then
            RetIsItUS = True
        ElseIf cCode = "U.S.A." Then
            RetIsItUS = True
        ElseIf cCode = "UNITED STATES" Then
            RetIsItUS = True
        ElseIf cCode = "UNITED STATES OF AMERICA" Then
            RetIsItUS = True
        ElseIf cCode = "AMERICA" Then
            RetIsItUS = True
        End If

    End Function
    ''' <summary>
    ''' Returns one client default from SYSVALUE chosen by cWhich: COUNTRY (blank becomes "Canada"),
    ''' PROVINCE, or the first three characters of PHONE. Any other key, no row, or a cancelled read
    ''' gives an empty result.
    ''' </summary>
    Public Function RetClientDefault(ByVal cWhich As String) As String
        Dim cReturn As String = ""
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String

        OKFlag = True

        oSql = "SELECT COUNTRY, PROVINCE, PHONE FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            Select Case cWhich.ToString.Trim.ToUpper
                Case "COUNTRY"
                    ' The "Canada" fallback applies only to COUNTRY. A blank PROVINCE or PHONE
                    ' comes back empty.
                    cReturn = tempDataSet.Tables("SYSVALUE").Rows(i).Item("COUNTRY").ToString.Trim
                    If cReturn.ToString.Trim.Length = 0 Then
                        cReturn = "Canada"
                    End If
                Case "PROVINCE"
                    cReturn = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PROVINCE").ToString.Trim
                Case "PHONE"
                    cReturn = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PHONE").ToString.Trim
                    ' The first three characters are the part that ReturnPhoneFormat puts in
                    ' parentheses. A phone of three characters or fewer is returned whole.
                    If cReturn.ToString.Trim.Length > 3 Then
                        cReturn = Mid(tempDataSet.Tables("SYSVALUE").Rows(i).Item("PHONE").ToString, 1, 3)
                    End If
            End Select
        Next i

        tempDataSet.Dispose()

        cReturn = cReturn.ToString.Trim


        Return (cReturn.ToString)

    End Function


    ''' <summary>
    ''' Returns the printed label for a tax: the stored GST, PST or other-tax text, and for GST a
    ''' date-dependent label in Canada. An unknown key, no row, or a cancelled read gives an empty
    ''' result.
    ''' </summary>
    Public Function GetTaxText(ByVal cWhich As String, ByVal dFDate As Date) As String
        Dim cText As String = ""
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String

        OKFlag = True

        oSql = "SELECT FEDGSTTEXT, PROVPSTTEXT, COUNTRY, OTHERTAX1TEXT, OTHERTAX2TEXT, OTHERTAX3TEXT, OTHERTAX4TEXT FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            Select Case cWhich.ToString.Trim.ToUpper
                Case "GST"
                    cText = tempDataSet.Tables("SYSVALUE").Rows(i).Item("FEDGSTTEXT").ToString.Trim
                    ' The country test ignores case. Any other country, or a blank one, always
                    ' gets FEDGSTTEXT for GST.
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("COUNTRY").ToString.Trim.ToUpper = "CANADA" Then
                        If dFDate.Date < CDate("April 1, 2013").Date Then
                            cText = "HST"
                        End If
                        ' This second test runs after the first and undoes it for the earliest
                        ' dates, so HST is returned only from this earlier literal up to, but not
                        ' including, the later one. Dates outside that window get FEDGSTTEXT.
                        If dFDate.Date < CDate("July 1, 2010").Date Then
                            cText = tempDataSet.Tables("SYSVALUE").Rows(i).Item("FEDGSTTEXT").ToString.Trim
                        End If
                    End If
                Case "PST"
                    cText = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PROVPSTTEXT").ToString.Trim
                Case "OTHERTAX1"
                    cText = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1TEXT").ToString.Trim
                Case "OTHERTAX2"
                    cText = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2TEXT").ToString.Trim
                Case "OTHERTAX3"
                    cText = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3TEXT").ToString.Trim
                Case "OTHERTAX4"
                    cText = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4TEXT").ToString.Trim
            End Select
        Next i

        tempDataSet.Dispose()

        Return (cText.ToString.Trim)

    End Function

    ''' <summary>
    ''' Cuts a number's text to two digits after the first decimal point without rounding. For
    ''' example, "12.345" gives "12.34", while "12.3" and "12" are returned unchanged apart from
    ''' trimming.
    ''' </summary>
    Public Function CheckCents(ByVal cDoll As String) As String
        Dim nLoc As Integer
        Dim cTemp As String

        cTemp = cDoll.ToString
        CheckCents = cTemp.ToString
        nLoc = InStr(cTemp.ToString, ".", CompareMethod.Text)
        If nLoc > 0 Then
            ' Mid stops at the end of the string, so fewer than two digits after the point do not
            ' cause an error.
            CheckCents = Mid(cTemp.ToString, 1, nLoc + 2)
        End If

        CheckCents = CheckCents.ToString.Trim

        Return (CheckCents.ToString)

    End Function

    ''' <summary>
    ''' Returns the GST rate in force on dFrom: GSTRATE on or after GSTDATE, OLDGSTRATE before it,
    ''' and GSTRATE when GSTDATE is null. With no row, or a cancelled read, the result is 0.
    ''' </summary>
    Public Function GetGSTPercent(ByVal dFrom As Date) As Double
        Dim nPerc As Double = 0
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String


        OKFlag = True
        oSql = "SELECT GSTDATE, GSTRATE, OLDGSTRATE FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            ' dFrom's time of day is dropped, but GSTDATE is compared as stored, including any
            ' time part it holds.
            If IsDBNull(tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTDATE")) = False Then
                If dFrom.Date >= CDate(tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTDATE")) Then
                    nPerc = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTRATE")
                Else
                    nPerc = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OLDGSTRATE")
                End If
            Else
                nPerc = tempDataSet.Tables("SYSVALUE").Rows(i).Item("GSTRATE")
            End If
        Next i

        tempDataSet.Dispose()

        Return (nPerc)

    End Function
    ''' <summary>
    ''' PST twin of GetGSTPercent, using PSTDATE, PSTRATE and OLDPSTRATE under the same date rule.
    ''' With no row, or a cancelled read, the result is 0.
    ''' </summary>
    Public Function GetPSTPercent(ByVal dFrom As Date) As Double
        Dim nPerc As Double = 0
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String

        OKFlag = True
        oSql = "SELECT PSTDATE, PSTRATE, OLDPSTRATE FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1

            If IsDBNull(tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTDATE")) = False Then
                If dFrom.Date >= CDate(tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTDATE")) Then
                    nPerc = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTRATE")
                Else
                    nPerc = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OLDPSTRATE")
                End If
            Else
                nPerc = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PSTRATE")
            End If
        Next i

        tempDataSet.Dispose()

        Return (nPerc)
    End Function

    ''' <summary>
    ''' Reports whether parts ("PARTS") or labour ("LABOUR") share in the invoice discount. Any
    ''' other key, no row, or a cancelled read gives False.
    ''' </summary>
    Public Function GetDiscountSettings(ByVal cW As String) As Boolean
        Dim lStatus As Boolean = False

        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String

        OKFlag = True
        oSql = "SELECT PARTSDISCOUNT, LABOURDISCOUNT FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            Select Case cW.ToString.Trim.ToUpper
                Case "PARTS"
                    ' lStatus is only ever set to True, so unlike the other settings reads, a True
                    ' flag in any SYSVALUE row wins over later rows.
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("PARTSDISCOUNT") = True Then
                        lStatus = True
                    End If
                Case "LABOUR"
                    If tempDataSet.Tables("SYSVALUE").Rows(i).Item("LABOURDISCOUNT") = True Then
                        lStatus = True
                    End If
            End Select
        Next i

        tempDataSet.Dispose()
        Return (lStatus)
    End Function

    ''' <summary>
    ''' Returns a markup rate chosen by cWhich: FLEET reads PMARKUP, and PRICE1 to PRICE3 read
    ''' PMARKUP1 to PMARKUP3. A blank category code reads the system-wide values from SYSVALUE;
    ''' otherwise only the PARTCAT row is used.
    ''' </summary>
    Public Function GetMarkupRate(ByVal cWhich As String, ByVal cCode As String) As Double
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer
        Dim oSql As String
        Dim nMarkup As Double = 0


        OKFlag = True
        ' Only a blank code leads to SYSVALUE. An unknown category code gives 0 rather than
        ' falling back to the system markup.
        If cCode.ToString.Trim.Length = 0 Then
            oSql = "SELECT PMARKUP, PMARKUP1, PMARKUP2, PMARKUP3 FROM SYSVALUE"

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "SYSVALUE")
                    OKFlag = False

                    tempAdapter.Dispose()

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        OKFlag = False
                        tempDataSet.Tables.Add("SYSVALUE")
                    End If
                End Try
            Loop

            For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
                Select Case cWhich.ToString.Trim.ToUpper
                    Case "FLEET"
                        nMarkup = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PMARKUP")
                    Case "PRICE1"
                        nMarkup = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PMARKUP1")
                    Case "PRICE2"
                        nMarkup = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PMARKUP2")
                    Case "PRICE3"
                        nMarkup = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PMARKUP3")
                End Select
            Next i
        Else
            ' Category codes are trimmed, upper-cased and padded to 20 characters, like the other
            ' keys compared in this module.
            cCode = cCode.ToString.Trim
            cCode = FillInSpace(cCode.ToString, 20)

            oSql = "SELECT CATCODE, PMARKUP, PMARKUP1, PMARKUP2, PMARKUP3 FROM PARTCAT WHERE CATCODE = " & PrepareStr(cCode.ToString)

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "PARTCAT")
                    OKFlag = False

                    tempAdapter.Dispose()

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Category Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        OKFlag = False
                        tempDataSet.Tables.Add("PARTCAT")
                    End If
                End Try
            Loop

            For i = 0 To tempDataSet.Tables("PARTCAT").Rows.Count - 1
                Select Case cWhich.ToString.Trim.ToUpper
                    Case "FLEET"
                        nMarkup = tempDataSet.Tables("PARTCAT").Rows(i).Item("PMARKUP")
                    Case "PRICE1"
                        nMarkup = tempDataSet.Tables("PARTCAT").Rows(i).Item("PMARKUP1")
                    Case "PRICE2"
                        nMarkup = tempDataSet.Tables("PARTCAT").Rows(i).Item("PMARKUP2")
                    Case "PRICE3"
                        nMarkup = tempDataSet.Tables("PARTCAT").Rows(i).Item("PMARKUP3")
                End Select
            Next i
        End If

        tempDataSet.Dispose()
        Return (nMarkup)

    End Function

    ''' <summary>
    ''' Formats a nine-character number as three groups joined by hyphens, e.g. "123456789" gives
    ''' "123-456-789". Any other length comes back trimmed but otherwise unchanged.
    ''' </summary>
    Public Function ReturnSinFormat(ByVal cSin As String) As String
        Dim cTemp As String

        cTemp = cSin.ToString.Trim
        If cTemp.ToString.Length = 9 Then
            cTemp = Mid(cTemp, 1, 3) & "-" & Mid(cTemp, 4, 3) & "-" & Mid(cTemp, 7, 3)
        End If

        Return (cTemp.ToString)
    End Function

    ''' <summary>
    ''' Formats phone text by length. Ten or more characters become "(555) 123-4567", using only the
    ''' first ten. Exactly three become "(555)", and exactly seven become "(   ) 123-4567". Other
    ''' lengths come back trimmed but otherwise unchanged.
    ''' </summary>
    Public Function ReturnPhoneFormat(ByVal cPhone As String) As String

        Dim cTemp As String

        cTemp = cPhone.ToString.Trim
        cTemp = cTemp.ToString
        ' Characters after the tenth are dropped, so an extension typed after the number does not
        ' appear in the result.
        If cTemp.ToString.Length >= 10 Then
            cTemp = "(" & Mid(cTemp, 1, 3) & ") " & Mid(cTemp, 4, 3) & "-" & Mid(cTemp, 7, 4)
        Else
            ' A three-character value becomes five characters long, so the seven-character test
            ' below cannot also fire on it.
            If cTemp.ToString.Length = 3 Then
                cTemp = "(" & cTemp.ToString & ")"
            End If

            ' A seven-character value has no area code, so three spaces hold its place inside the
            ' parentheses.
            If cTemp.ToString.Length = 7 Then
                cTemp = "(   ) " & Mid(cTemp, 1, 3) & "-" & Mid(cTemp, 4, 4)
            End If
        End If

        Return (cTemp.ToString)
    End Function

    ''' <summary>
    ''' Loads company, country, tax labels and the assigned-user flag into SysVar. The values are
    ''' cleared first, so with no SYSVALUE row they stay blank and False rather than keeping earlier
    ''' values. IsItIxsator, RetIsItUS, GetCompInit, GetLicenseNumber and AssignedWOUser read what
    ''' this sets.
    ''' </summary>
    Public Sub LoadDefaults()
        Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
        Dim OKFlag As Boolean, i As Integer

        Dim oSql As String
        SysVar.iClientName = ""
        SysVar.iClientName = ""
        SysVar.iClientCountry = ""
        SysVar.iGstText = ""
        SysVar.iPstText = ""
        SysVar.iOtherTax1Text = ""
        SysVar.iOtherTax2Text = ""
        SysVar.iOtherTax3Text = ""
        SysVar.iOtherTax4Text = ""
        SysVar.iWOAssignedUser = False

        OKFlag = True
        oSql = "SELECT COMPANY, COUNTRY, FEDGSTTEXT, PROVPSTTEXT, OTHERTAX1TEXT, OTHERTAX2TEXT, OTHERTAX3TEXT, OTHERTAX4TEXT, WOASSIGNEDUSER FROM SYSVALUE"

        Do While OKFlag
            Try
                'Define VistaDBCommand object with the query to populate the DataSet
                tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                'Define VistaDBDataAdapter object and set its query to the command defined above
                tempAdapter = New VistaDBDataAdapter With {
                    .SelectCommand = tempCommand
                }

                'Execute the query to fill the DataSet
                tempAdapter.Fill(tempDataSet, "SYSVALUE")
                OKFlag = False

                tempAdapter.Dispose()

            Catch SBSException As Exception
                If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    OKFlag = False
                    tempDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop

        ' Each row overwrites the SysVar values, so with several SYSVALUE rows the last one read
        ' decides every value.
        For i = 0 To tempDataSet.Tables("SYSVALUE").Rows.Count - 1
            SysVar.iClientName = tempDataSet.Tables("SYSVALUE").Rows(i).Item("COMPANY").ToString.Trim
            SysVar.iClientCountry = tempDataSet.Tables("SYSVALUE").Rows(i).Item("COUNTRY").ToString.Trim
            SysVar.iGstText = tempDataSet.Tables("SYSVALUE").Rows(i).Item("FEDGSTTEXT").ToString.Trim
            SysVar.iPstText = tempDataSet.Tables("SYSVALUE").Rows(i).Item("PROVPSTTEXT").ToString.Trim
            SysVar.iOtherTax1Text = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX1TEXT").ToString.Trim
            SysVar.iOtherTax2Text = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX2TEXT").ToString.Trim
            SysVar.iOtherTax3Text = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX3TEXT").ToString.Trim
            SysVar.iOtherTax4Text = tempDataSet.Tables("SYSVALUE").Rows(i).Item("OTHERTAX4TEXT").ToString.Trim

            ' WOASSIGNEDUSER is converted implicitly to Boolean. It decides whether AssignedWOUser
            ' applies its access test at all.
            SysVar.iWOAssignedUser = tempDataSet.Tables("SYSVALUE").Rows(i).Item("WOASSIGNEDUSER")

        Next i

        tempDataSet.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the QTY of a part looked up by its padded, upper-cased number. A blank number skips
    ''' the query, and that case, an unknown part or a cancelled read all give 0.
    ''' </summary>
    Public Function RetPartQty(ByVal cId As String) As Double
        Dim nQty As Double = 0
        cId = cId.ToString.Trim.ToUpper
        If cId.ToString.Length > 0 Then
            cId = FillInSpace(cId.ToString, 20)

            Dim tempDataSet As New DataSet, tempAdapter As VistaDBDataAdapter, tempCommand As VistaDBCommand
            Dim OKFlag As Boolean, i As Integer

            Dim oSql As String

            OKFlag = True
            oSql = "SELECT PARTNO, QTY FROM PARTS WHERE PARTNO = " & PrepareStr(cId.ToString)

            Do While OKFlag
                Try
                    'Define VistaDBCommand object with the query to populate the DataSet
                    tempCommand = New VistaDBCommand(oSql.ToString, SysVar.TConn)

                    'Define VistaDBDataAdapter object and set its query to the command defined above
                    tempAdapter = New VistaDBDataAdapter With {
                        .SelectCommand = tempCommand
                    }

                    'Execute the query to fill the DataSet
                    tempAdapter.Fill(tempDataSet, "PARTS")
                    OKFlag = False

                    tempAdapter.Dispose()

                Catch SBSException As Exception
                    If MsgBox(SBSException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        OKFlag = False
                        tempDataSet.Tables.Add("PARTS")
                    End If
                End Try
            Loop

            For i = 0 To tempDataSet.Tables("PARTS").Rows.Count - 1
                nQty = tempDataSet.Tables("PARTS").Rows(i).Item("QTY")
            Next i

        End If

        Return (nQty)
    End Function

    ''' <summary>
    ''' Turns text into a single-quoted SQL literal, doubling any embedded quote, so "AB'C" becomes
    ''' 'AB''C'. Blank or all-space text becomes the literal ' ' holding one space.
    ''' </summary>
    Public Function PrepareStr(ByVal strValue As String) As String
        ' Only the blank test trims. Non-blank text keeps its leading and trailing spaces, which
        ' is how the padding added by FillInSpace survives into the quoted literal.
        If strValue.Trim = "" Then
            Return "' '"
        End If

        ' Replace with a count of -1 changes every occurrence of the quote character, not only the
        ' first.
        If InStr(1, strValue, "'", CompareMethod.Text) > 0 Then
            Dim cReturn As String = Replace(strValue.ToString, "'", "''", 1, -1, CompareMethod.Text)
            cReturn = "'" & cReturn.ToString & "'"
            Return (cReturn.ToString)
        End If

        ' Text without quotes is wrapped as it is, padding included.
        Return "'" & strValue.ToString & "'"
    End Function
    ''' <summary>
    ''' The first character of the session's right string is the super right. "W" there grants write
    ''' access everywhere, and because of Option Compare Text a lower-case "w" counts as well.
    ''' </summary>
    Public Function SuperRight() As Boolean
        Dim lTemp As Boolean = False
        If Mid(SysVar.iUserRight, 1, 1) = "W" Then
            lTemp = True
        End If

        Return (lTemp)
    End Function
    ''' <summary>
    ''' Checks access to screen number nScreen, which is the 1-based position of that screen's
    ''' letter in SysVar.iUserRight. Position 1 is the super right. "W" asks for write, "V" for
    ''' view, and "VW" or "WV" for either. Denials show a message box, while a non-positive nScreen
    ''' or any other cWType returns False silently.
    ''' </summary>
    Public Function ScrAccess(ByVal nScreen As Integer, ByVal cWType As String) As Boolean
        ScrAccess = False

        ' Mid returns an empty string past the end of iUserRight, so a screen number beyond the
        ' string's length is treated as no access.
        If nScreen > 0 Then
            If cWType.ToString.Trim.Length = 1 Then
                ' Example with iUserRight "VWVN": screen 2 grants write, screen 3 shows "View /
                ' Read Access Only" and refuses, and screen 4 shows "Access Denied".
                If cWType = "W" Then
                    If Mid(SysVar.iUserRight, 1, 1) = "W" Then
                        ScrAccess = True
                    ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "W" Then
                        ScrAccess = True
                    Else
                        ' A view-only letter on a write request produces a distinct message, so
                        ' the user can tell "read only" apart from no access at all.
                        If Mid(SysVar.iUserRight, nScreen, 1) = "V" Then
                            MsgBox("View / Read Access Only", MsgBoxStyle.OkOnly, "Truck Repair Shop Invoicing System")
                        Else
                            MsgBox("Access Denied", MsgBoxStyle.OkOnly, "Truck Repair Shop Invoicing System")
                        End If
                        ScrAccess = False
                    End If
                ElseIf cWType = "V" Then
                    If Mid(SysVar.iUserRight, 1, 1) = "W" Then
                        ScrAccess = True
                    ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "V" Or Mid(SysVar.iUserRight, nScreen, 1) = "W" Then
                        ScrAccess = True
                    Else
                        MsgBox("Access Denied", MsgBoxStyle.OkOnly, "Truck Repair Shop Invoicing System")
                        ScrAccess = False
                    End If
                End If
            ElseIf cWType = "VW" Or cWType = "WV" Then
                If Mid(SysVar.iUserRight, 1, 1) = "W" Then
                    ScrAccess = True
                ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "W" Then
                    ScrAccess = True
                ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "W" Then
                    ScrAccess = True
                ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "V" Then
                    ScrAccess = True
                Else
                    MsgBox("Access Denied", MsgBoxStyle.OkOnly, "Truck Repair Shop Invoicing System")
                    ScrAccess = False
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Silent twin of ScrAccess: the same rules for "W", "V", "VW" and "WV" against iUserRight,
    ''' with no message boxes. A non-positive nScreen or an unknown cWType gives False.
    ''' </summary>
    Public Function ChkAccess(ByVal nScreen As Integer, ByVal cWType As String) As Boolean
        ChkAccess = False

        If nScreen > 0 Then
            If cWType.ToString.Trim.Length = 1 Then
                If cWType = "W" Then
                    If Mid(SysVar.iUserRight, 1, 1) = "W" Then
                        ChkAccess = True
                    ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "W" Then
                        ChkAccess = True
                    End If
                End If
                If cWType = "V" Then
                    If Mid(SysVar.iUserRight, 1, 1) = "W" Then
                        ChkAccess = True
                    ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "V" Or Mid(SysVar.iUserRight, nScreen, 1) = "W" Then
                        ChkAccess = True
                    End If
                End If
            ElseIf cWType = "VW" Or cWType = "WV" Then
                If Mid(SysVar.iUserRight, 1, 1) = "W" Then
                    ChkAccess = True
                ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "W" Then
                    ChkAccess = True
                ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "W" Then
                    ChkAccess = True
                ElseIf Mid(SysVar.iUserRight, nScreen, 1) = "V" Then
                    ChkAccess = True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Raises the DetPartId counter in the first SYSVALUE row by one under a row lock and returns
    ''' the new value. For example, a stored 7 is written and returned as 8.
    ''' </summary>
    Public Function ReturnNextPartDetId() As Long
        Dim nReturn As Long
        SysVar.TSysValueTable.First()
        ' The counter is read only while the row is locked.
        Do Until DBFOpen.LockRecord(SysVar.TSysValueTable, "System Defaults Record") = True
        Loop
        SysVar.TSysValueTable.First()
        nReturn = DBFOpen.GetInt64Data(SysVar.TSysValueTable, "DetPartId")
        nReturn = nReturn + 1

        SysVar.TSysValueTable.PutInt64("DetPartId", nReturn)

        SysVar.TSysValueTable.Post()
        SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)
        Return (nReturn)
    End Function

    ''' <summary>
    ''' Same locked increment as ReturnNextPartDetId, but on the DetLabId counter, so part and
    ''' labour detail IDs are numbered independently.
    ''' </summary>
    Public Function ReturnNextLabDetId() As Long
        Dim nReturn As Long
        SysVar.TSysValueTable.First()
        ' The counter is read only while the row is locked.
        Do Until DBFOpen.LockRecord(SysVar.TSysValueTable, "System Defaults Record") = True
        Loop
        SysVar.TSysValueTable.First()
        nReturn = DBFOpen.GetInt64Data(SysVar.TSysValueTable, "DetLabId")
        nReturn = nReturn + 1

        SysVar.TSysValueTable.PutInt64("DetLabId", nReturn)

        SysVar.TSysValueTable.Post()
        SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)
        Return (nReturn)
    End Function

    ''' <summary>
    ''' Joins city, province and postal code with two spaces between parts and skips blank ones. For
    ''' example, "Town", "PR" and "X1X 1X1" give "Town  PR  X1X 1X1".
    ''' </summary>
    Public Function CityProv(ByVal cCity As String, ByVal cProv As String, ByVal cPost As String) As String
        If cCity.ToString.Trim.Length > 0 Then
            CityProv = cCity.ToString.Trim
            If cProv.ToString.Trim.Length > 0 Then
                CityProv = CityProv.ToString & "  " & cProv.ToString.Trim
            End If
            If cPost.ToString.Trim.Length > 0 Then
                CityProv = CityProv.ToString.Trim & "  " & cPost.ToString.Trim
            End If
        Else
            ' With no city, province and postal code are joined by three spaces, and the final
            ' trim removes the extra spaces when either part is blank. A blank city with "PR" and
            ' "X1X 1X1" gives "PR   X1X 1X1".
            CityProv = cProv.ToString.Trim & "   " & cPost.ToString
        End If

        Return (CityProv.ToString.Trim)
    End Function

    ''' <summary>
    ''' Copies the text file named cName.TXT in the user data folder into this user's GRLAYOUT row
    ''' for that grid. The row is inserted if missing, or locked and overwritten if present. If the
    ''' existing row cannot be locked, nothing is saved. The result is always True.
    ''' </summary>
    Public Function SaveGridLayOut(ByVal cName As String) As Boolean
        Dim cGridname As String = cName.ToString.Trim.ToUpper
        Dim lRec As Boolean = False

        ' The key uses the upper-cased name padded to 20 characters, while the file is opened
        ' under the trimmed name exactly as given, so the two forms differ for names in lower
        ' case.
        If cGridname.ToString.Length < 20 Then
            cGridname = FillInSpace(cGridname.ToString, 20)
        End If

        Dim TempTable As IVistaDBTable = DBFOpen.OpenOneFile("GRLAYOUT")

        ' The Find key joins two fields with ";" and quotes each value through PrepareStr. It must
        ' name the columns in the order of the GRLAYOUT_USERGR index.
        If TempTable.Find("USERID:" & PrepareStr(SysVar.iUserId.ToString) & ";GRIDNAME:" & PrepareStr(cGridname.ToString), "GRLAYOUT_USERGR", False, False) = True Then
            If DBFOpen.LockRecord(TempTable, "Grid Layout Record") = True Then
                lRec = True
            End If
        Else
            ' A new row gets its UserId and GridName here, and the layout text is put in the
            ' shared block below before Post.
            TempTable.Insert()
            TempTable.PutString("UserId", SysVar.iUserId.ToString)
            TempTable.PutString("GridName", cGridname.ToString)
            lRec = True
        End If
        If lRec = True Then
            ' The StreamReader detects the file's encoding from its byte-order mark, so the stored
            ' text matches whatever encoding the layout file was saved in.
            Dim oGridFile As New System.IO.StreamReader(ReturnUserDataPath.ToString & cName.ToString.Trim & ".TXT", True)
            TempTable.PutString("GridLayout", oGridFile.ReadToEnd)
            TempTable.Post()
            TempTable.Unlock(TempTable.CurrentRow.RowId)
            oGridFile.Close()
            oGridFile.Dispose()
        End If
        TempTable.Close()
        TempTable.Dispose()

        Return (True)
    End Function

    ''' <summary>
    ''' Reverse of SaveGridLayOut: when this user has a stored layout for the grid, it is written to
    ''' cName.TXT in the user data folder. The result says whether the file was written.
    ''' </summary>
    Public Function ExistGridLayout(ByVal cName As String) As Boolean
        Dim lFound As Boolean = False
        Dim cGridname As String = cName.ToString.Trim.ToUpper

        If cGridname.ToString.Length < 20 Then
            cGridname = FillInSpace(cGridname.ToString, 20)
        End If

        Dim TempTable As IVistaDBTable = DBFOpen.OpenOneFile("GRLAYOUT")
        If TempTable.Find("USERID:" & PrepareStr(SysVar.iUserId.ToString) & ";GRIDNAME:" & PrepareStr(cGridname.ToString), "GRLAYOUT_USERGR", False, False) = True Then
            Dim oDoc As New StringBuilder
            oDoc.Append(TempTable.CurrentRow("GridLayout").Value.ToString)
            ' Stored text of ten characters or fewer after trimming counts as no layout. The file
            ' is then not touched and the result is False.
            If oDoc.ToString.Trim.Length > 10 Then
                System.IO.File.WriteAllText(ReturnUserDataPath.ToString & cName.ToString.Trim & ".TXT", oDoc.ToString)
                lFound = True
            End If
        End If
        TempTable.Close()
        TempTable.Dispose()

        Return (lFound)
    End Function

    ''' <summary>
    ''' Decides whether a file in the user data folder counts as in use. One created 15 minutes ago
    ''' or less is in use. An older one is deleted and reported free, and a missing one is free. Any
    ''' error while checking or deleting is reported as in use.
    ''' </summary>
    Public Function CheckIfFileInUse(ByVal cFile As String) As Boolean
        Dim lReadFile As Boolean = False
        If System.IO.File.Exists(ReturnUserDataPath.ToString & cFile.ToString) = True Then
            Try
                ' DateDiff counts minute boundaries crossed, so a file created 20 minutes ago is
                ' deleted and gives False. The creation time is used, not the last write time.
                If DateDiff(DateInterval.Minute, System.IO.File.GetCreationTime(ReturnUserDataPath.ToString & cFile.ToString), Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 15 Then
                    lReadFile = False
                    System.IO.File.Delete(ReturnUserDataPath.ToString & cFile.ToString)
                Else
                    lReadFile = True
                End If
            Catch
                ' Treating an error as in use means a file that cannot be deleted, or whose times
                ' cannot be read, is never reported free.
                lReadFile = True
            End Try
        End If
        Return (lReadFile)
    End Function

    ''' <summary>
    ''' Checks a nine-digit number with a Luhn-style check digit. Blank text, or any length other
    ''' than nine, returns True without checking. A failed check shows a message and returns False.
    ''' </summary>
    Public Function SinCheck(ByVal cSin As String) As Boolean
        Dim cDig(9) As String
        Dim cPD(4) As String
        Dim nNo, nTot, nTemp As Long
        Dim cTotDig, Cn As String
        Dim lOk As Boolean = True

        cSin = cSin.ToString.Trim

        ' Only nine-character input is tested, so a caller wanting the length enforced must check
        ' it separately.
        If cSin.ToString.Length > 0 Then
            If cSin.ToString.Length = 9 Then
                cDig(1) = Mid(cSin.ToString, 1, 1)
                cDig(2) = Mid(cSin.ToString, 2, 1)
                cDig(3) = Mid(cSin.ToString, 3, 1)
                cDig(4) = Mid(cSin.ToString, 4, 1)
                cDig(5) = Mid(cSin.ToString, 5, 1)
                cDig(6) = Mid(cSin.ToString, 6, 1)
                cDig(7) = Mid(cSin.ToString, 7, 1)
                cDig(8) = Mid(cSin.ToString, 8, 1)
                cDig(9) = Mid(cSin.ToString, 9, 1)

                ' Digits in positions 2, 4, 6 and 8 are doubled and kept as text, so that a
                ' product such as 16 can be split into the digits 1 and 6 below.
                cPD(1) = Str$(Val(cDig(2).ToString) * 2)
                cPD(2) = Str$(Val(cDig(4).ToString) * 2)
                cPD(3) = Str$(Val(cDig(6).ToString) * 2)
                cPD(4) = Str$(Val(cDig(8).ToString) * 2)

                cTotDig = cPD(1).ToString.Trim & cPD(2).ToString.Trim & cPD(3).ToString.Trim & cPD(4).ToString.Trim
                nTot = 0
                ' Example with "123456782": the doubled digits give "481216", whose digits sum to
                ' 22. Adding the odd positions 1 + 3 + 5 + 7 = 16 gives a total of 38.
                For nNo = 1 To cTotDig.ToString.Length
                    nTot = nTot + Val(Mid(cTotDig.ToString, nNo, 1))
                Next nNo
                ' Positions 1, 3, 5 and 7 are added undoubled. Val gives 0 for a non-digit
                ' character, which then simply adds nothing.
                nTemp = Val(cDig(1).ToString) + Val(cDig(3).ToString) + Val(cDig(5).ToString) + Val(cDig(7).ToString)
                nTot = nTot + nTemp

                nTemp = nTot
                Cn = Str$(nTot).ToString.Trim

                ' The loop counts up from the total to the next multiple of 10. Eleven passes is
                ' more than the nine that can ever be needed, and the test looks only at the last
                ' digit of the number's text.
                For nNo = 1 To 11
                    If Right(Cn.ToString, 1) = "0" Then
                        Exit For
                    Else
                        nTemp = nTemp + 1
                        Cn = Str$(nTemp).ToString
                    End If
                Next nNo

                ' The check digit is the distance to that multiple: 40 − 38 = 2, which matches the
                ' final 2 of the example.
                nNo = nTemp - nTot

                If nNo = Val(cDig(9)) Then
                    lOk = True
                Else
                    MsgBox("Invalid S.I.N # Entered.", MsgBoxStyle.Critical, "S.I.N Check")
                    lOk = False
                End If
            End If
        End If

        Return (lOk)

    End Function

    ''' <summary>
    ''' Returns False when SysVar.iLicCode equals one of three fixed codes, or when the client name
    ''' contains one fixed fragment, and True otherwise. Option Compare Text makes the code
    ''' comparisons ignore case.
    ''' </summary>
    Public Function ColorSet() As Boolean
        ColorSet = True
        If SysVar.iLicCode.ToString.Trim = "LICENSE-KEY-39" Then
            ColorSet = False
        End If
        If InStr(SysVar.iClientName.ToString.ToUpper, "CLIENT 39A", CompareMethod.Text) > 0 Then
            ColorSet = False
        End If
        If SysVar.iLicCode.ToString.Trim = "LICENSE-KEY-05" Then
            ColorSet = False
        End If
        If SysVar.iLicCode.ToString.Trim = "LICENSE-KEY-70" Then
            ColorSet = False
        End If
    End Function

    ''' <summary>
    ''' Stores the upper-cased PST number on the customer and clears CHGPST, but only when the
    ''' customer has no PST number yet. An existing number is never overwritten. Blank input does
    ''' nothing, and the result is always True.
    ''' </summary>
    Public Function UpdateCustPSTNo(ByVal cCust As String, ByVal cPstNo As String) As Boolean
        If cCust.ToString.Trim.Length > 0 And cPstNo.ToString.Trim.Length > 0 Then
            cCust = cCust.ToString.Trim
            cCust = FillInSpace(cCust.ToString, 20)

            Cursor.Current = Cursors.Hand

            Try
                'Define VistaDBDataAdapter object and set its update to Update command
                Dim vDataAdapter = New VistaDBDataAdapter

                ' The PSTNO test inside the WHERE clause makes the update a no-op for customers
                ' who already have a number, so calling it again changes nothing.
                vDataAdapter.UpdateCommand = New VistaDBCommand("UPDATE CUSTOMER SET PSTNO = " & PrepareStr(cPstNo.ToString.Trim.ToUpper) &
                                                                ", CHGPST = False WHERE CUST_ID = " & PrepareStr(cCust.ToString) &
                                                                " AND (PSTNO = '' OR PSTNO IS NULL)",
                                                                SysVar.TConn)

                'Execute the update command
                vDataAdapter.UpdateCommand.ExecuteNonQuery()

                'Dispose of this DataAdapter
                vDataAdapter.Dispose()


            Catch SBSException As Exception
                MsgBox(SBSException.Message, MsgBoxStyle.Critical, "P/O Database Connection - SQL Error")
            End Try
            Cursor.Current = Cursors.Default
        End If

        Return (True)
    End Function

    ''' <summary>
    ''' Rounds to cents after adding 0.0005. Amounts from 0.0045 upward in the third decimal
    ''' therefore round up: 2.3449 gives 2.35, where plain rounding would give 2.34.
    ''' </summary>
    Public Function MyRounding(nAmt As Double) As Double
        Dim dAnswer As Double

        ' The offset is always added, never subtracted, so negative amounts move toward zero:
        ' -2.345 becomes -2.3445 and then -2.34.
        dAnswer = Math.Round(nAmt + 0.0005, 2, MidpointRounding.AwayFromZero)

        Return (dAnswer)
    End Function

    ''' <summary>
    ''' Looks cNum up in a fixed table. Column 1 holds a licence code, and columns 2 to 5 hold up to
    ''' four company-name fragments. The code passes when its row has a fragment found anywhere in
    ''' SysVar.iClientName, ignoring case, or when column 2 is ALL. The first matching fragment ends
    ''' the search. An empty (or blank) code never passes.
    ''' </summary>
    Public Function GetLicenseNumber(cNum As String) As Boolean
        Dim nI As Integer
        Dim aLicNum(120, 5) As String
        ' Each cell starts as a single space, so the .ToString.Trim calls in the search below
        ' never meet Nothing. Rows past the last one filled keep a blank code that cannot match.
        For nI = 1 To 120
            aLicNum(nI, 1) = " "
            aLicNum(nI, 2) = " "
            aLicNum(nI, 3) = " "
            aLicNum(nI, 4) = " "
            aLicNum(nI, 5) = " "
        Next nI

        aLicNum(1, 1) = "LICENSE-KEY-01"
        aLicNum(1, 2) = "CLIENT 01A"
        aLicNum(2, 1) = "LICENSE-KEY-02"
        aLicNum(2, 2) = "CLIENT 02A"
        aLicNum(2, 3) = "CLIENT 02B"
        aLicNum(2, 4) = "CLIENT 02C"
        aLicNum(2, 5) = "CLIENT 02D"
        aLicNum(3, 1) = "LICENSE-KEY-03"
        aLicNum(3, 2) = "CLIENT 03A"
        aLicNum(4, 1) = "LICENSE-KEY-04"
        aLicNum(4, 2) = "CLIENT 04A"
        aLicNum(4, 3) = "CLIENT 04B"
        aLicNum(4, 4) = "CLIENT 04C"
        aLicNum(5, 1) = "LICENSE-KEY-05"
        aLicNum(5, 2) = "CLIENT 05A"
        aLicNum(6, 1) = "LICENSE-KEY-06"
        aLicNum(6, 2) = "CLIENT 06A"
        aLicNum(6, 2) = ""
        aLicNum(7, 1) = "LICENSE-KEY-07"
        aLicNum(7, 2) = "CLIENT 07A"
        aLicNum(7, 3) = "CLIENT 07B"
        aLicNum(8, 1) = "LICENSE-KEY-08"
        aLicNum(8, 2) = "CLIENT 08A"
        aLicNum(8, 3) = "CLIENT 08B"
        aLicNum(9, 1) = "LICENSE-KEY-09"
        aLicNum(9, 2) = "CLIENT 09A"
        aLicNum(10, 1) = "LICENSE-KEY-10"
        aLicNum(10, 2) = "CLIENT 10A"
        aLicNum(10, 3) = "CLIENT 10B"
        aLicNum(10, 4) = "CLIENT 10C"
        aLicNum(11, 1) = "LICENSE-KEY-11"
        aLicNum(11, 2) = "CLIENT 11A"
        aLicNum(11, 3) = "CLIENT 11B"
        aLicNum(11, 4) = "CLIENT 11C"
        aLicNum(11, 5) = "CLIENT 11D"
        aLicNum(12, 1) = "LICENSE-KEY-12"
        aLicNum(12, 2) = "CLIENT 12A"
        aLicNum(13, 1) = "LICENSE-KEY-13"
        aLicNum(13, 2) = "CLIENT 13A"
        aLicNum(14, 1) = "LICENSE-KEY-14"
        aLicNum(14, 2) = "CLIENT 14A"
        aLicNum(14, 3) = "CLIENT 14B"
        aLicNum(15, 1) = "LICENSE-KEY-15"
        aLicNum(15, 2) = "CLIENT 15A"
        aLicNum(15, 3) = "CLIENT 15B"
        aLicNum(16, 1) = "LICENSE-KEY-16"
        aLicNum(16, 2) = "CLIENT 16A"
        aLicNum(17, 1) = "LICENSE-KEY-17"
        aLicNum(17, 2) = "CLIENT 17A"
        aLicNum(18, 1) = "LICENSE-KEY-18"
        aLicNum(18, 2) = "CLIENT 18A"
        aLicNum(18, 3) = "CLIENT 18B"
        aLicNum(19, 1) = "LICENSE-KEY-19"
        aLicNum(19, 2) = "CLIENT 19A"
        aLicNum(19, 3) = "CLIENT 19B"
        aLicNum(19, 4) = "CLIENT 19C"
        aLicNum(20, 1) = "LICENSE-KEY-20"
        aLicNum(20, 2) = "CLIENT 20A"
        aLicNum(21, 1) = "LICENSE-KEY-21"
        aLicNum(21, 2) = "CLIENT 21A"
        aLicNum(22, 1) = "LICENSE-KEY-22"
        aLicNum(22, 2) = "CLIENT 22A"
        aLicNum(22, 3) = "CLIENT 22B"
        aLicNum(23, 1) = "LICENSE-KEY-23"
        aLicNum(23, 2) = "CLIENT 23A"
        aLicNum(24, 1) = "LICENSE-KEY-24"
        aLicNum(24, 2) = "CLIENT 24A"
        aLicNum(25, 1) = "LICENSE-KEY-25"
        aLicNum(25, 2) = "CLIENT 25A"
        aLicNum(26, 1) = "LICENSE-KEY-26"
        aLicNum(26, 2) = "CLIENT 26A"
        aLicNum(26, 3) = "CLIENT 26B"
        aLicNum(27, 1) = "LICENSE-KEY-27"
        aLicNum(27, 2) = "CLIENT 27A"
        aLicNum(28, 1) = "LICENSE-KEY-28"
        aLicNum(28, 2) = "CLIENT 28A"
        aLicNum(28, 3) = "CLIENT 28B"
        aLicNum(28, 3) = "CLIENT 28E"
        aLicNum(28, 4) = "CLIENT 28C"
        aLicNum(29, 1) = "LICENSE-KEY-29"
        aLicNum(29, 2) = "CLIENT 29A"
        aLicNum(30, 1) = "LICENSE-KEY-30"
        aLicNum(30, 2) = "CLIENT 30A"
        aLicNum(30, 3) = "CLIENT 30B"
        aLicNum(30, 4) = "CLIENT 30C"
        aLicNum(30, 5) = "CLIENT 30D"
        aLicNum(31, 1) = "LICENSE-KEY-31"
        aLicNum(31, 2) = "CLIENT 31A"
        aLicNum(31, 3) = "CLIENT 31B"
        aLicNum(31, 4) = "CLIENT 31C"
        aLicNum(32, 1) = "LICENSE-KEY-32"
        aLicNum(32, 2) = "CLIENT 32A"
        aLicNum(32, 3) = "CLIENT 32B"
        aLicNum(33, 1) = "LICENSE-KEY-33"
        aLicNum(33, 2) = "CLIENT 33A"
        aLicNum(34, 1) = "LICENSE-KEY-34"
        aLicNum(34, 2) = "CLIENT 34A"
        aLicNum(34, 3) = "CLIENT 34B"
        aLicNum(35, 1) = "LICENSE-KEY-35"
        aLicNum(35, 2) = "CLIENT 35A"
        aLicNum(36, 1) = "LICENSE-KEY-36"
        aLicNum(36, 2) = "CLIENT 36A"
        aLicNum(36, 3) = "CLIENT 36B"
        aLicNum(36, 4) = "CLIENT 36C"
        aLicNum(36, 5) = "CLIENT 36D"
        aLicNum(37, 1) = "LICENSE-KEY-37"
        aLicNum(37, 2) = "CLIENT 37A"
        aLicNum(37, 3) = "CLIENT 37B"
        aLicNum(38, 1) = "LICENSE-KEY-38"
        aLicNum(38, 2) = "CLIENT 38A"
        aLicNum(38, 3) = "CLIENT 38B"
        aLicNum(39, 1) = "LICENSE-KEY-39"
        aLicNum(39, 2) = "CLIENT 39A"
        aLicNum(40, 1) = "LICENSE-KEY-40"
        aLicNum(40, 2) = "CLIENT 40A"
        aLicNum(40, 3) = "CLIENT 40B"
        aLicNum(40, 4) = "CLIENT 40C"
        aLicNum(40, 5) = "CLIENT 40D"
        aLicNum(41, 1) = "LICENSE-KEY-41"
        aLicNum(41, 2) = "CLIENT 41A"
        aLicNum(41, 3) = "CLIENT 41B"
        aLicNum(42, 1) = "LICENSE-KEY-42"
        aLicNum(42, 2) = "CLIENT 42A"
        aLicNum(42, 3) = "CLIENT 42B"
        aLicNum(42, 4) = "CLIENT 42C"
        aLicNum(43, 1) = "LICENSE-KEY-43"
        aLicNum(43, 2) = "CLIENT 43A"
        aLicNum(44, 1) = "LICENSE-KEY-44"
        aLicNum(44, 2) = "CLIENT 44A"
        aLicNum(44, 3) = "CLIENT 44B"
        aLicNum(45, 1) = "LICENSE-KEY-45"
        aLicNum(45, 2) = "CLIENT 45A"
        aLicNum(45, 3) = "CLIENT 45B"
        aLicNum(45, 4) = "CLIENT 45C"
        aLicNum(46, 1) = "LICENSE-KEY-46"
        aLicNum(46, 2) = "CLIENT 46A"
        aLicNum(46, 3) = "CLIENT 46B"
        aLicNum(47, 1) = "LICENSE-KEY-47"
        aLicNum(47, 2) = "CLIENT 47A"
        aLicNum(47, 3) = "CLIENT 47B"
        aLicNum(47, 4) = "CLIENT 47C"
        aLicNum(48, 1) = "LICENSE-KEY-48"
        aLicNum(48, 2) = "CLIENT 48A"
        aLicNum(48, 3) = "CLIENT 45A"
        aLicNum(48, 4) = "CLIENT 48C"
        aLicNum(49, 1) = "LICENSE-KEY-49"
        aLicNum(49, 2) = "CLIENT 49A"
        aLicNum(49, 3) = "CLIENT 49B"
        aLicNum(50, 1) = "LICENSE-KEY-50"
        aLicNum(50, 2) = "CLIENT 50A"
        aLicNum(50, 3) = "CLIENT 50B"
        aLicNum(51, 1) = "LICENSE-KEY-51"
        aLicNum(51, 2) = "CLIENT 51A"
        aLicNum(51, 3) = "CLIENT 51B"
        aLicNum(52, 1) = "LICENSE-KEY-52"
        aLicNum(52, 2) = "CLIENT 52A"
        aLicNum(52, 3) = "CLIENT 52B"
        aLicNum(53, 1) = "LICENSE-KEY-53"
        aLicNum(53, 2) = "CLIENT 53A"
        aLicNum(53, 3) = "CLIENT 53B"
        aLicNum(54, 1) = "LICENSE-KEY-54"
        aLicNum(54, 2) = "CLIENT 54A"
        aLicNum(54, 3) = "CLIENT 54B"
        aLicNum(55, 1) = "LICENSE-KEY-55"
        aLicNum(55, 2) = "CLIENT 55A"
        aLicNum(55, 3) = "CLIENT 55B"
        aLicNum(56, 1) = "LICENSE-KEY-56"
        aLicNum(56, 2) = "CLIENT 56A"
        aLicNum(56, 3) = "CLIENT 56B"
        aLicNum(56, 4) = "CLIENT 56C"
        aLicNum(56, 5) = "CLIENT 56D"
        aLicNum(57, 1) = "LICENSE-KEY-57"
        aLicNum(57, 2) = "CLIENT 57A"
        aLicNum(57, 3) = "CLIENT 57B"
        aLicNum(58, 1) = "LICENSE-KEY-58"
        aLicNum(58, 2) = "CLIENT 58A"
        aLicNum(58, 3) = "CLIENT 58B"
        aLicNum(58, 4) = "CLIENT 58C"
        aLicNum(59, 1) = "LICENSE-KEY-59"
        aLicNum(59, 2) = "CLIENT 59A"
        aLicNum(60, 1) = "LICENSE-KEY-60"
        aLicNum(60, 2) = "CLIENT 60A"
        aLicNum(60, 3) = "CLIENT 60B"
        aLicNum(61, 1) = "LICENSE-KEY-61"
        aLicNum(61, 2) = "CLIENT 61A"
        aLicNum(61, 3) = "CLIENT 61B"
        aLicNum(62, 1) = "LICENSE-KEY-62"
        aLicNum(62, 2) = "CLIENT 62A"
        aLicNum(63, 1) = "LICENSE-KEY-63"
        aLicNum(63, 2) = "CLIENT 63A"
        aLicNum(63, 3) = "CLIENT 63B"
        aLicNum(64, 1) = "LICENSE-KEY-64"
        aLicNum(64, 2) = "CLIENT 64A"
        aLicNum(64, 3) = "CLIENT 64B"
        aLicNum(65, 1) = "LICENSE-KEY-65"
        aLicNum(65, 2) = "CLIENT 65A"
        aLicNum(65, 3) = "CLIENT 65B"
        aLicNum(66, 1) = "LICENSE-KEY-66"
        aLicNum(66, 2) = "CLIENT 66A"
        aLicNum(66, 3) = "CLIENT 66B"
        aLicNum(67, 1) = "LICENSE-KEY-67"
        aLicNum(67, 2) = "CLIENT 67A"
        aLicNum(67, 3) = "CLIENT 67B"
        aLicNum(68, 1) = "LICENSE-KEY-68"
        aLicNum(68, 2) = "CLIENT 68A"
        aLicNum(68, 3) = "CLIENT 68B"
        aLicNum(69, 1) = "LICENSE-KEY-69"
        aLicNum(69, 2) = "CLIENT 69A"
        aLicNum(69, 3) = "CLIENT 69B"
        aLicNum(70, 1) = "LICENSE-KEY-70"
        aLicNum(70, 2) = "CLIENT 70A"
        aLicNum(70, 3) = "CLIENT 70B"
        aLicNum(70, 4) = "CLIENT 70C"
        aLicNum(71, 1) = "LICENSE-KEY-71"
        aLicNum(71, 2) = "CLIENT 71A"
        aLicNum(71, 2) = "CLIENT 71E"
        aLicNum(72, 1) = "LICENSE-KEY-72"
        aLicNum(72, 2) = "CLIENT 72A"
        aLicNum(72, 2) = "CLIENT 72E"
        aLicNum(73, 1) = "LICENSE-KEY-73"
        aLicNum(73, 2) = "CLIENT 73A"
        aLicNum(73, 3) = "CLIENT 73B"
        aLicNum(73, 4) = "CLIENT 73C"
        aLicNum(74, 1) = "LICENSE-KEY-74"
        aLicNum(74, 2) = "CLIENT 74A"
        aLicNum(75, 1) = "LICENSE-KEY-75"
        aLicNum(75, 2) = "CLIENT 75A"
        aLicNum(75, 3) = "CLIENT 75B"
        aLicNum(76, 1) = "LICENSE-KEY-76"
        aLicNum(76, 2) = "CLIENT 76A"
        aLicNum(76, 3) = "CLIENT 76B"
        aLicNum(77, 1) = "LICENSE-KEY-77"
        aLicNum(77, 2) = "CLIENT 77A"
        aLicNum(77, 3) = "CLIENT 77B"
        aLicNum(77, 4) = "CLIENT 77C"
        aLicNum(78, 1) = "LICENSE-KEY-78"
        aLicNum(78, 2) = "CLIENT 78A"
        aLicNum(79, 1) = "LICENSE-KEY-79"
        aLicNum(79, 2) = "CLIENT 79A"
        aLicNum(79, 3) = "CLIENT 79B"
        aLicNum(80, 1) = "LICENSE-KEY-80"
        aLicNum(80, 2) = "CLIENT 80A"
        aLicNum(81, 1) = "LICENSE-KEY-81"
        aLicNum(81, 2) = "CLIENT 81A"
        aLicNum(82, 1) = "LICENSE-KEY-82"
        aLicNum(82, 2) = "CLIENT 82A"
        aLicNum(82, 2) = "CLIENT 82E"
        aLicNum(83, 1) = "LICENSE-KEY-83"
        aLicNum(83, 2) = "CLIENT 83A"
        aLicNum(83, 3) = "CLIENT 83B"
        aLicNum(84, 1) = "LICENSE-KEY-84"
        aLicNum(84, 2) = "CLIENT 84A"
        aLicNum(84, 3) = "CLIENT 84B"
        aLicNum(84, 4) = "CLIENT 84C"
        aLicNum(84, 5) = "CLIENT 84D"
        aLicNum(85, 1) = "LICENSE-KEY-85"
        aLicNum(85, 2) = "CLIENT 85A"
        aLicNum(85, 3) = "CLIENT 85B"
        aLicNum(86, 1) = "LICENSE-KEY-86"
        aLicNum(86, 2) = "CLIENT 86A"
        aLicNum(86, 3) = "CLIENT 86B"
        aLicNum(87, 1) = "LICENSE-KEY-87"
        aLicNum(87, 2) = "CLIENT 87A"
        aLicNum(87, 3) = "CLIENT 87B"
        aLicNum(87, 4) = ""
        aLicNum(87, 5) = ""

        aLicNum(88, 1) = "LICENSE-KEY-88"
        aLicNum(88, 2) = "CLIENT 88A"
        aLicNum(88, 3) = "CLIENT 88B"
        aLicNum(88, 4) = ""
        aLicNum(88, 5) = ""

        aLicNum(89, 1) = "LICENSE-KEY-89"
        aLicNum(89, 2) = "CLIENT 89A"
        aLicNum(89, 3) = "CLIENT 89B"
        aLicNum(89, 4) = ""
        aLicNum(89, 5) = ""

        aLicNum(90, 1) = "LICENSE-KEY-90"
        aLicNum(90, 2) = "CLIENT 90A"
        aLicNum(90, 3) = "CLIENT 90B"
        aLicNum(90, 4) = ""
        aLicNum(90, 5) = ""

        aLicNum(91, 1) = "LICENSE-KEY-91"
        aLicNum(91, 2) = "CLIENT 91A"
        aLicNum(91, 3) = ""
        aLicNum(91, 4) = ""
        aLicNum(91, 5) = ""

        aLicNum(92, 1) = "LICENSE-KEY-92"
        aLicNum(92, 2) = "CLIENT 92A"
        aLicNum(92, 3) = "CLIENT 92B"
        aLicNum(92, 4) = "CLIENT 92C"
        aLicNum(92, 5) = ""

        aLicNum(93, 1) = "LICENSE-KEY-93"
        aLicNum(93, 2) = "CLIENT 93A"
        aLicNum(93, 3) = "CLIENT 93B"
        aLicNum(93, 4) = ""
        aLicNum(93, 5) = ""

        aLicNum(94, 1) = "LICENSE-KEY-94"
        aLicNum(94, 2) = "CLIENT 94A"
        aLicNum(94, 3) = "CLIENT 94B"
        aLicNum(94, 4) = ""
        aLicNum(94, 5) = ""


        Dim lOkay As Boolean = False
        Dim cC As String = SysVar.iClientName.ToString.Trim.ToUpper
        For nI = 1 To 120
            ' Blank requested codes are excluded here, so the blank codes held by the unfilled
            ' rows can never be matched.
            If cNum.ToString.Trim.Length > 0 AndAlso aLicNum(nI, 1).ToString.Trim = cNum.ToString.ToString.Trim.ToUpper Then
                ' Column 2 is always tested and the ALL test comes first. Columns 3 to 5 are
                ' tested only when they hold text, which skips both the starting spaces and cells
                ' left empty.
                If aLicNum(nI, 2) = "ALL" Then
                    lOkay = True
                    Exit For
                End If
                If InStr(cC.ToString, aLicNum(nI, 2).ToString, CompareMethod.Text) > 0 Then
                    lOkay = True
                    Exit For
                End If
                ' InStr with CompareMethod.Text ignores case, and the client name was already
                ' upper-cased, so fragment case does not matter.
                If aLicNum(nI, 3).ToString.Trim.Length > 0 Then
                    If InStr(cC.ToString, aLicNum(nI, 3).ToString, CompareMethod.Text) > 0 Then
                        lOkay = True
                        Exit For
                    End If
                End If
                If aLicNum(nI, 4).ToString.Trim.Length > 0 Then
                    If InStr(cC.ToString, aLicNum(nI, 4).ToString, CompareMethod.Text) > 0 Then
                        lOkay = True
                        Exit For
                    End If
                End If

                If aLicNum(nI, 5).ToString.Trim.Length > 0 Then
                    If InStr(cC.ToString, aLicNum(nI, 5).ToString, CompareMethod.Text) > 0 Then
                        lOkay = True
                        Exit For
                    End If
                End If
            End If
        Next nI

        Return (lOkay)

    End Function
    ''' <summary>
    ''' Builds initials from the client name: the first character, then the character after each
    ''' space or "&amp;", joined by ".". For example, "Blue Sky Trucks" gives "B.S.T".
    ''' </summary>
    Public Function GetCompInit() As String
        Dim nI As Integer
        Dim cC As String
        Dim cT As String = ""
        cC = SysVar.iClientName.ToString
        Dim nLen As Integer = cC.ToString.Length
        If nLen > 0 Then
            cT = Mid(cC.ToString, 1, 1)
        End If

        ' Each separator adds the character after it, so two spaces in a row add a dot followed by
        ' a space into the result.
        For nI = 1 To nLen
            If (Mid(cC.ToString, nI, 1) = "&") Or (Mid(cC.ToString, nI, 1) = " ") Then
                ' A separator at the very end of the name has no following character and adds
                ' nothing.
                If (nI + 1) <= nLen Then
                    If cT.ToString.Length > 0 Then
                        cT = cT.ToString & "."
                    End If
                    cT = cT.ToString & Mid(cC.ToString, (nI + 1), 1)
                End If
            End If
        Next nI
        Return (cT.ToString)
    End Function

End Module
