' Holds one-off repair routines that walk VistaDB tables opened through DBFOpen and write
' corrections back one record at a time. Every write first takes a record lock through
' DBFOpen.LockRecord, then posts or deletes and unlocks, and a record whose lock is refused is
' skipped without retry. Two of the routines ask for confirmation before touching anything. Text
' comparison applies to the whole module, so string equality such as the TransType tests ignores
' case.
Option Compare Text

Module Update
    ''' <summary>
    ''' Re-dates each TRANS row from its source document and pushes the same date onto its OFFSET
    ''' rows, and for payments onto one CASH row.
    ''' </summary>
    Public Sub FixInCanData()
        Dim OFFSTbl As VistaDB.DDA.IVistaDBTable
        Dim TRANSTbl As VistaDB.DDA.IVistaDBTable
        Dim CASHTbl As VistaDB.DDA.IVistaDBTable
        OFFSTbl = DBFOpen.OpenOneFile("OFFSET")
        TRANSTbl = DBFOpen.OpenOneFile("TRANS")
        CASHTbl = DBFOpen.OpenOneFile("CASH")
        Cursor.Current = Cursors.WaitCursor

        ' TRANS is walked in TRANS_INVOICE order, so each pass runs from the first row to the end
        ' of that index.
        TRANSTbl.ActiveIndex = "TRANS_INVOICE"

        TRANSTbl.First()
        Do While TRANSTbl.EndOfTable = False
            Dim INVOICE As Long
            Dim TRANSNo As Long
            Dim InvDate As Date
            Dim ChqDate As Date

            If TRANSTbl.Get("TransDate").IsNull = False Then
                ' Rows dated before 2013 are left alone; rows with no TransDate go to the Else
                ' branch, which handles invoices only.
                If CDate(TRANSTbl.Get("TransDate").Value).Date >= #1/1/2013# Then
                    INVOICE = DBFOpen.GetInt64Data(TRANSTbl, "Invoice")
                    If DBFOpen.GetStrData(TRANSTbl, "TransType").ToString.Trim = "I" Then
                        ' Looks the invoice number up in the shared invoice table; a missing
                        ' invoice or a null InvDate leaves the TRANS row and its offsets
                        ' unchanged.
                        If SysVar.TInvoiceTable.Find("INVOICE:" & INVOICE, "INVOICE_INVOICE", False, False) Then

                            If SysVar.TInvoiceTable.Get("InvDate").IsNull = False Then
                                InvDate = SysVar.TInvoiceTable.Get("InvDate").Value
                                TRANSNo = DBFOpen.GetInt64Data(TRANSTbl, "TransNo")

                                ' If this lock is refused, the OFFSET rows are not touched either,
                                ' because their update is nested inside the success branch.
                                If DBFOpen.LockRecord(TRANSTbl, "Trans Record") = True Then
                                    TRANSTbl.PutDateTime("TransDate", InvDate.Date)
                                    TRANSTbl.Post()
                                    TRANSTbl.Unlock(TRANSTbl.CurrentRow.RowId)
                                    OFFSTbl.ActiveIndex = "OFFSET_TRANSNO"


                                    ' The loop below relies on OFFSET_TRANSNO keeping equal
                                    ' TransNo values together: it starts at the first match and
                                    ' stops at the first different TransNo or at the end of the
                                    ' table.
                                    If OFFSTbl.Find("TRANSNO:" & TRANSNo, "OFFSET_TRANSNO", False, False) = True Then
                                        Do While TRANSNo = DBFOpen.GetInt64Data(OFFSTbl, "TransNo") And OFFSTbl.EndOfTable = False
                                            ' An offset row whose lock is refused keeps its old
                                            ' date, but Next still runs so the scan cannot stall
                                            ' on it.
                                            If DBFOpen.LockRecord(OFFSTbl, "Offset Record") = True Then
                                                OFFSTbl.PutDateTime("TransDate", InvDate.Date)
                                                OFFSTbl.Post()
                                                OFFSTbl.Unlock(OFFSTbl.CurrentRow.RowId)
                                            End If
                                            OFFSTbl.Next()
                                        Loop
                                    End If
                                End If
                            End If
                        End If
                    ElseIf DBFOpen.GetStrData(TRANSTbl, "TransType").ToString.Trim = "P" Then
                        ' A payment takes its cheque date and needs a non-null CheqDate; otherwise
                        ' the row stays as it is.
                        If TRANSTbl.Get("CheqDate").IsNull = False Then
                            ChqDate = TRANSTbl.Get("CheqDate").Value
                            TRANSNo = DBFOpen.GetInt64Data(TRANSTbl, "TransNo")

                            If DBFOpen.LockRecord(TRANSTbl, "Trans Record") = True Then
                                TRANSTbl.PutDateTime("TransDate", ChqDate.Date)
                                TRANSTbl.Post()
                                TRANSTbl.Unlock(TRANSTbl.CurrentRow.RowId)
                                OFFSTbl.ActiveIndex = "OFFSET_TRANSNO"

                                If OFFSTbl.Find("TRANSNO:" & TRANSNo, "OFFSET_TRANSNO", False, False) = True Then
                                    Do While TRANSNo = DBFOpen.GetInt64Data(OFFSTbl, "TransNo") And OFFSTbl.EndOfTable = False
                                        If DBFOpen.LockRecord(OFFSTbl, "Offset Record") = True Then
                                            OFFSTbl.PutDateTime("TransDate", ChqDate.Date)
                                            OFFSTbl.Post()
                                            OFFSTbl.Unlock(OFFSTbl.CurrentRow.RowId)
                                        End If
                                        OFFSTbl.Next()
                                    Loop
                                End If
                                CASHTbl.ActiveIndex = "CASH_TRANSNO"
                                ' Only the first CASH row found for this TransNo is re-dated,
                                ' unlike OFFSET, where every matching row is.
                                If CASHTbl.Find("TRANSNO:" & TRANSNo, "CASH_TRANSNO", False, False) = True Then
                                    If DBFOpen.LockRecord(CASHTbl, "Cash Record") = True Then
                                        CASHTbl.PutDateTime("TransDate", ChqDate.Date)
                                        CASHTbl.Post()
                                        CASHTbl.Unlock(CASHTbl.CurrentRow.RowId)
                                    End If
                                End If

                            End If
                        End If
                    End If
                End If
            Else
                ' A TRANS row with a null TransDate is dated only when it is an invoice; a payment
                ' with no TransDate keeps its null date.
                INVOICE = DBFOpen.GetInt64Data(TRANSTbl, "Invoice")
                If DBFOpen.GetStrData(TRANSTbl, "TransType").ToString.Trim = "I" Then
                    If SysVar.TInvoiceTable.Find("INVOICE:" & INVOICE, "INVOICE_INVOICE", False, False) Then
                        If SysVar.TInvoiceTable.Get("InvDate").IsNull = False Then
                            InvDate = SysVar.TInvoiceTable.Get("InvDate").Value
                            TRANSNo = DBFOpen.GetInt64Data(TRANSTbl, "TransNo")

                            If DBFOpen.LockRecord(TRANSTbl, "Trans Record") = True Then
                                TRANSTbl.PutDateTime("TransDate", InvDate.Date)
                                TRANSTbl.Post()
                                TRANSTbl.Unlock(TRANSTbl.CurrentRow.RowId)
                                OFFSTbl.ActiveIndex = "OFFSET_TRANSNO"


                                If OFFSTbl.Find("TRANSNO:" & TRANSNo, "OFFSET_TRANSNO", False, False) = True Then
                                    Do While TRANSNo = DBFOpen.GetInt64Data(OFFSTbl, "TransNo") And OFFSTbl.EndOfTable = False
                                        If DBFOpen.LockRecord(OFFSTbl, "Offset Record") = True Then
                                            OFFSTbl.PutDateTime("TransDate", InvDate.Date)
                                            OFFSTbl.Post()
                                            OFFSTbl.Unlock(OFFSTbl.CurrentRow.RowId)
                                        End If
                                        OFFSTbl.Next()
                                    Loop
                                End If
                            End If
                        End If
                    End If
                End If

            End If

            TRANSTbl.Next()
        Loop
        ' All three tables opened at the start are closed and disposed once the walk ends.
        CASHTbl.Close()
        CASHTbl.Dispose()
        TRANSTbl.Close()
        TRANSTbl.Dispose()
        OFFSTbl.Close()
        OFFSTbl.Dispose()

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Deletes COREADJ records that duplicate an earlier record for the same part and day, working
    ''' from a read-only snapshot and deleting from the live table.
    ''' </summary>
    Public Sub FixCoreAdjData()
        Dim COREADJTbl As VistaDB.DDA.IVistaDBTable

        If MsgBox("Update Core File", vbYesNo, "Update Core File") = vbYes Then
            COREADJTbl = DBFOpen.OpenOneFile("COREADJ")
            Dim ok As Boolean = True
            Dim myDataSet As New DataSet

            ' The ordering puts rows for one part and day next to each other, sorted by COREADJID,
            ' so the pair test below compares neighbours.
            Dim ADJsql As String = "SELECT * FROM COREADJ ORDER BY PARTNO, ADJDATE, COREADJID, DETID"
            ' Keeps repeating the fill until it succeeds or the user cancels. Each failure shows its
            ' message and then, on Retry, tries again; Cancel goes on with an empty COREADJ table.
            Do While ok = True
                Try
                    Dim da As VistaDB.Provider.VistaDBDataAdapter
                    da = New VistaDB.Provider.VistaDBDataAdapter
                    da.SelectCommand = New VistaDB.Provider.VistaDBCommand(ADJsql.ToString, SysVar.TConn)
                    da.Fill(myDataSet, "COREADJ")
                    ok = False
                    da.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Core Adjust Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        ok = False
                        myDataSet.Tables.Add("COREADJ")
                    End If
                End Try
            Loop
            ' The index of the last row; on an empty table this is -1, so the scan loop never
            ' runs.
            Dim row As Integer = myDataSet.Tables("COREADJ").Rows.Count - 1
            Dim ROW1 As Integer
            Dim PARTNO As String
            Dim ADJDATE As Date
            Dim DETID As Long
            Dim COREADJID As Long

            ' Each row is checked against the next one, because ROW1 moves on by one per pass: 0
            ' with 1, then 1 with 2, and so on.
            Do While ROW1 <= row
                PARTNO = myDataSet.Tables("COREADJ").Rows(ROW1).Item("PARTNO").ToString().Trim().ToUpper()
                ADJDATE = myDataSet.Tables("COREADJ").Rows(ROW1).Item("ADJDATE")
                DETID = myDataSet.Tables("COREADJ").Rows(ROW1).Item("DETID")
                ROW1 += 1
                ' The last row has no following row to compare with, so the scan ends here.
                If ROW1 > row Then Exit Do
                If PARTNO.ToString().Trim().ToUpper() = myDataSet.Tables("COREADJ").Rows(ROW1).Item("PARTNO").ToString().Trim().ToUpper() Then
                    If ADJDATE.Date = CDate(myDataSet.Tables("COREADJ").Rows(ROW1).Item("ADJDATE")).Date Then
                        ' Example: sorted rows (P1, day, id 5, DETID 0) then (P1, day, id 6, DETID
                        ' 12) lead to id 6 being deleted. With a third row (id 7, DETID 13) after
                        ' them, id 7 stays, because the next pair starts from DETID 12, not 0.
                        If DETID = 0 And myDataSet.Tables("COREADJ").Rows(ROW1).Item("DETID") > 0 Then
                            COREADJID = myDataSet.Tables("COREADJ").Rows(ROW1).Item("COREADJID")
                            ' The deletion touches only the live table, so the snapshot still
                            ' holds the deleted row and the scan steps over it normally.
                            If COREADJTbl.Find("COREADJID:" & COREADJID, "COREADJ_COREADJID", False, False) = True Then
                                If DBFOpen.LockRecord(COREADJTbl, "Core Adjust") = True Then
                                    COREADJTbl.Delete()
                                    COREADJTbl.Unlock(COREADJTbl.CurrentRow.RowId)
                                End If
                            End If
                        End If
                    End If
                End If
            Loop
            myDataSet.Dispose()
            COREADJTbl.Close()
            COREADJTbl.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' After confirmation, passes the PoNum of every PO record, in table order, to
    ''' DBFOpen.UpdatePOTotalAmount, then reports completion.
    ''' </summary>
    Public Sub FixPOHeaderData()
        If MsgBox("Update PO Header File", vbYesNo, "Update PO Header File") = vbYes Then
            Dim POTbl As VistaDB.DDA.IVistaDBTable
            POTbl = DBFOpen.OpenOneFile("PO")

            POTbl.First()
            Do While POTbl.EndOfTable = False
                DBFOpen.UpdatePOTotalAmount(DBFOpen.GetInt64Data(POTbl, "PoNum"))

                POTbl.Next()
            Loop
            POTbl.Close()
            POTbl.Dispose()
            MsgBox("PO Header Update Complete", vbInformation, "PO Header Update")
        End If

    End Sub
End Module
