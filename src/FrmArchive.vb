' Lets the user pick a cutoff date, which defaults to December 31 three years back, and after a
' Yes confirmation permanently deletes older records through the shared connection SysVar.TConn.
' ArchiveData runs four passes in a fixed order: closed invoices that are paid or void, with their
' child rows and linked work orders; cash receipts with their transaction and offset rows; a
' credit-limit update for every customer; and work orders that were never invoiced. Each pass
' fills a DataSet, then walks its rows calling DeleteInt64RecordFromTable or UpdateCreditLimit
' while LblMsg shows a running count. Option Compare Text makes string comparisons such as the
' "CLOSED" and "PAID" checks case-insensitive.
Option Compare Text

Imports VistaDB
Imports VistaDB.Provider


Public Class FrmArchive
    Private Sub FrmArchive_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Enter behaves like Tab and moves focus to the next control. Suppressing the key press keeps
    ''' the Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub FrmArchive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub FrmArchive_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(Me.C1DToDate, "Enter Up To Date To Archive.")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Archive Data Screen")
        ToolTip.SetToolTip(Me.BtnProceed, "Proceed To Archive")

        ' Str adds a leading space for positive numbers, so the result is trimmed. In 2025 it
        ' gives " 2022", which becomes "2022".
        Dim StrYear As String = Str(Now.Year - 3).ToString.Trim

        If StrYear.ToString.Trim.Length = 2 Then StrYear = "20" & StrYear.ToString.Trim

        ' Builds text such as "DECEMBER 31, 2022", which the date control parses into its value.
        Dim StrDate As String = "DECEMBER 31, " & StrYear.ToString.Trim

        Me.C1DToDate.Value = StrDate.ToString

        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally, and no archiving happens.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnProceed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnProceed.Click
        ' ArchiveData runs only on Yes. Any other answer leaves the data untouched.
        If MsgBox("Archive Data to date entered", MsgBoxStyle.YesNo, "Archive Data") = MsgBoxResult.Yes Then
            Call ArchiveData()
        End If
    End Sub
    Private Sub ArchiveData()
        Dim LngTranNum, LngInvNum, LngOrderNum As Long
        Dim IntCount, IntRecCount As Integer
        Dim DtThruDate As Date
        Dim StrSql As String

        Me.LblMsg.Visible = True
        LblMsg.Text = "Transferring Invoice Data"
        Me.LblMsg.Refresh()
        IntRecCount = 1

        ' Only the Date part (midnight) of this value is passed to each query, and the same cutoff
        ' applies to the invoice, cash and work order passes.
        DtThruDate = CDate(Me.C1DToDate.Value)

        Dim Data As New DataSet()
        'Invoicing

        StrSql = "SELECT * FROM INVOICE WHERE INVDATE <= @ThruDate ORDER BY INVDATE"
        ' If the invoice query fails, the whole archive stops before anything is deleted. The
        ' later passes handle a failure differently and carry on.
        Try

            Dim objDataAdapter As New VistaDBDataAdapter()
            objDataAdapter.SelectCommand = New VistaDBCommand(StrSql.ToString, SysVar.TConn)
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@ThruDate", RetDBDateFormatTime(DtThruDate.Date))

            objDataAdapter.Fill(Data, "INVOICE")
            objDataAdapter.Dispose()

        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            Data.Dispose()
            Exit Sub
        End Try

        For IntCount = 0 To Data.Tables("INVOICE").Rows.Count - 1
            LngInvNum = CLng(Data.Tables("INVOICE").Rows(IntCount)("INVOICE"))
            LngOrderNum = CLng(Data.Tables("INVOICE").Rows(IntCount)("ORDERNUM"))
            ' An invoice is removed only when INVSTAT is CLOSED and it is either PAID or voided.
            ' For example, INVSTAT "closed" with STATUS "OPEN" and VOID True qualifies, but
            ' INVSTAT "OPEN" never does.
            If Data.Tables("INVOICE").Rows(IntCount)("INVSTAT").ToString.Trim = "CLOSED" AndAlso (Data.Tables("INVOICE").Rows(IntCount)("STATUS").ToString.Trim = "PAID" Or Data.Tables("INVOICE").Rows(IntCount)("VOID") = True) Then

                ' Rows keyed by the invoice number are deleted from each child table first, and
                ' the INVOICE row itself is deleted last.
                DeleteInt64RecordFromTable("TRANS", "INVOICE", LngInvNum)
                DeleteInt64RecordFromTable("OFFSET", "INVOICE", LngInvNum)
                DeleteInt64RecordFromTable("REOPEN", "INVOICE", LngInvNum)
                DeleteInt64RecordFromTable("INVLAB", "INVOICE", LngInvNum)
                DeleteInt64RecordFromTable("POINVWO", "INVOICE", LngInvNum)
                DeleteInt64RecordFromTable("INVPART", "INVOICE", LngInvNum)
                DeleteInt64RecordFromTable("INVCALL", "INVOICE", LngInvNum)
                DeleteInt64RecordFromTable("INVNOTE", "INVOICE", LngInvNum)
                DeleteInt64RecordFromTable("INTEREST", "INVOICE", LngInvNum)
                DeleteInt64RecordFromTable("INVOICE", "INVOICE", LngInvNum)
                ' The linked work order and its detail, part and labour rows are deleted only when
                ' the invoice carries a positive order number.
                If LngOrderNum > 0 Then
                    DeleteInt64RecordFromTable("WORDER", "ORDERNUM", LngOrderNum)
                    DeleteInt64RecordFromTable("WORDDET", "ORDERNUM", LngOrderNum)
                    DeleteInt64RecordFromTable("WOPART", "ORDERNUM", LngOrderNum)
                    DeleteInt64RecordFromTable("WOLAB", "ORDERNUM", LngOrderNum)
                End If
                ' The counter counts deleted invoices only, not every row scanned.
                LblMsg.Text = "Transferring Invoice Record: " & IntRecCount
                LblMsg.Refresh()
                IntRecCount = IntRecCount + 1
            End If
        Next

        Data.Dispose()
        IntRecCount = 1

        Dim Data2 As New DataSet()
        'PAYMENTS
        StrSql = "SELECT * FROM CASH WHERE TRANSDATE <= @ThruDate ORDER BY TRANSDATE"
        Try

            Dim objDataAdapter As New VistaDBDataAdapter()
            objDataAdapter.SelectCommand = New VistaDBCommand(StrSql.ToString, SysVar.TConn)
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@ThruDate", RetDBDateFormatTime(DtThruDate.Date))

            objDataAdapter.Fill(Data2, "CASH")
            objDataAdapter.Dispose()

        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "A/R Receipts Database Connection - SQL Error")
            ' On failure an empty CASH table is added, so the loop below runs zero times and the
            ' remaining passes still run.
            If Not Data2.Tables.Contains("CASH") Then Data2.Tables.Add("CASH")
        End Try

        ' Every receipt up to the cutoff is deleted whatever its status, together with its TRANS
        ' and OFFSET rows matched by TRANSNO.
        For IntCount = 0 To Data2.Tables("CASH").Rows.Count - 1
            LngTranNum = CLng(Data2.Tables("CASH").Rows(IntCount)("TRANSNO"))
            DeleteInt64RecordFromTable("TRANS", "TRANSNO", LngTranNum)
            DeleteInt64RecordFromTable("OFFSET", "TRANSNO", LngTranNum)
            DeleteInt64RecordFromTable("CASH", "TRANSNO", LngTranNum)
            LblMsg.Text = "Transferring A/R Record: " & IntRecCount
            LblMsg.Refresh()
            IntRecCount = IntRecCount + 1
        Next
        Data2.Dispose()
        IntRecCount = 1

        Dim Data3 As New DataSet()
        'CUSTOMER MASTER TO UPDATE CREDIT LIMIT
        StrSql = "SELECT CUST_ID FROM CUSTOMER"
        Try

            Dim objDataAdapter As New VistaDBDataAdapter()
            objDataAdapter.SelectCommand = New VistaDBCommand(StrSql.ToString, SysVar.TConn)

            objDataAdapter.Fill(Data3, "CUSTOMER")
            objDataAdapter.Dispose()

        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
            ' As with CASH, an empty table lets the work order pass still run when this query
            ' fails.
            If Not Data3.Tables.Contains("CUSTOMER") Then Data3.Tables.Add("CUSTOMER")
        End Try

        For IntCount = 0 To Data3.Tables("CUSTOMER").Rows.Count - 1
            UpdateCreditLimit(Data3.Tables("CUSTOMER").Rows(IntCount)("CUST_ID"))
            LblMsg.Text = "Updating Customer Record: " & IntRecCount
            LblMsg.Refresh()
            IntRecCount = IntRecCount + 1

        Next
        Data3.Dispose()
        IntRecCount = 1

        Dim Data4 As New DataSet()
        'WORK ORDERS
        StrSql = "SELECT * FROM WORDER WHERE ORDDATE <= @ThruDate AND INVOICE = 0 ORDER BY ORDDATE"
        Try

            Dim objDataAdapter As New VistaDBDataAdapter()
            objDataAdapter.SelectCommand = New VistaDBCommand(StrSql.ToString, SysVar.TConn)
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@ThruDate", RetDBDateFormatTime(DtThruDate.Date))

            objDataAdapter.Fill(Data4, "WORDER")
            objDataAdapter.Dispose()

        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error")
            If Not Data4.Tables.Contains("WORDER") Then Data4.Tables.Add("WORDER")
        End Try


        For IntCount = 0 To Data4.Tables("WORDER").Rows.Count - 1
            LngOrderNum = CLng(Data4.Tables("WORDER").Rows(IntCount)("ORDERNUM"))
            ' Order numbers of zero or below are skipped and are not counted.
            If LngOrderNum > 0 Then
                DeleteInt64RecordFromTable("WORDER", "ORDERNUM", LngOrderNum)
                DeleteInt64RecordFromTable("WORDDET", "ORDERNUM", LngOrderNum)
                DeleteInt64RecordFromTable("WOPART", "ORDERNUM", LngOrderNum)
                DeleteInt64RecordFromTable("WOLAB", "ORDERNUM", LngOrderNum)
                LblMsg.Text = "Updating W/O Record: " & IntRecCount
                LblMsg.Refresh()
                IntRecCount = IntRecCount + 1
            End If
        Next
        Data4.Dispose()
        ' The completion message appears even if the cash, customer or work order query failed
        ' earlier.
        MsgBox("Transfer to History Complete", MsgBoxStyle.Information, "Transfer Data to History")
    End Sub
End Class
