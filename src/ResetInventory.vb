' Recomputes each part's stock counts in the PARTS table from the transaction tables. The reset
' handler walks PARTS in part-number order. For each part it takes purchase adjustments minus
' returns and invoice sales plus sales on work orders with no invoice, using four query helpers
' that share the connection in SysVar.TConn. It then writes QtyIn, QtyOut and Qty = InitQty +
' purchases - sales to the locked record. If a query fails and the user picks Cancel, that helper
' sets a shared flag, and the walk ends before that part is written.
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class ResetInventory
    ''' <summary>
    ''' Set by any of the four Load helpers when the user cancels a query error. The reset loop
    ''' checks it after all four queries for a part.
    ''' </summary>
    Private lResetCancelled As Boolean
    Private Sub ResetInventory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    Private Sub ResetInventory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts as Tab, moving focus to the next control. Suppressing the key press keeps the
        ' focused control from also acting on Enter.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub ResetInventory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Reset Inventory")
        ToolTip.SetToolTip(Me.BtnReset, "Reset All Parts Inventory Items")
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        Me.Close()
    End Sub

    ' ******************************************************************
    '   Reset Parts Inventory Items
    ' ******************************************************************
    Private Sub BtnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnReset.Click

        ' Only a Yes answer runs the reset. Both buttons stay disabled until the walk ends, so
        ' neither can be clicked mid-run.
        If MsgBox("Reset all Parts Inventory Items (Purchases - Sales)?", MsgBoxStyle.YesNo, "Reset All Inventory Items") = MsgBoxResult.Yes Then

            Me.BtnReset.Enabled = False
            Me.BtnExit.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            Me.LblMsg.Visible = True
            Me.LblMsg.Text = "Updating Part Code:"

            Dim TempStr As String
            Dim PQty As Long
            Dim SQty As Long
            Dim MQty As Long
            ' Cleared at the start of each run, so a cancel from an earlier run does not stop this
            ' one.
            lResetCancelled = False
            Dim TPartTable As IVistaDBTable = DBFOpen.OpenOneFile("PARTS")
            ' With this index active, First and Next visit the parts in PARTS_PARTNO order.
            TPartTable.ActiveIndex = "PARTS_PARTNO"
            TPartTable.First()
            While Not TPartTable.EndOfTable
                TempStr = DBFOpen.GetStrData(TPartTable, "PartNo").ToString.Trim
                Me.LblMsg.Text = "Updating Part Code: " & TempStr.ToString
                ' Refresh repaints the label now, since the loop runs on the UI thread and would
                ' otherwise show no progress until it finishes.
                Me.LblMsg.Refresh()
                ' The part number is trimmed for display, then passed through SysFunc.FillInSpace
                ' with width 20 before it becomes the query key for all four helpers.
                TempStr = SysFunc.FillInSpace(TempStr.ToString, 20)

                ' ******************************************************************
                '   Compute Purchases for this Part Code
                ' ******************************************************************
                PQty = LoadPurchases(TempStr.ToString)
                ' Net purchases: adjustments of 10 and 5 with one return of 3 give PQty = 12.
                PQty = PQty - LoadReturns(TempStr.ToString)

                ' ******************************************************************
                '   Compute Sales for this Part Code
                ' ******************************************************************
                SQty = LoadSoldInvoice(TempStr.ToString)
                ' Sales combine invoice lines with lines on work orders that have no invoice yet.
                SQty = SQty + LoadSoldWorkOrder(TempStr.ToString)

                ' *********************************************************************
                '   Get the Init Qty from PARTS File, then Add Purchases Less Sales
                ' ********************************************************************
                If lResetCancelled Then Exit While
                ' The cancel check comes only after all four queries, so a part whose totals hold
                ' a 0 from a cancelled query is never written. With InitQty 20, PQty 12 and SQty
                ' 7, Qty becomes 25.
                MQty = DBFOpen.GetInt64Data(TPartTable, "InitQty")
                MQty = MQty + PQty
                MQty = MQty - SQty

                ' ******************************************
                '   Post the Information to the PARTS File
                ' ******************************************
                If DBFOpen.LockRecord(TPartTable, "Parts Inventory Record") Then
                    ' Reached only when LockRecord succeeds. A part whose lock fails keeps its old
                    ' counts, and the walk goes on. After Post, the row is unlocked by its row id.
                    TPartTable.PutInt64("QtyIn", PQty)
                    TPartTable.PutInt64("QtyOut", SQty)
                    TPartTable.PutInt64("Qty", MQty)
                    TPartTable.Post()
                    TPartTable.Unlock(TPartTable.CurrentRow.RowId)
                End If
                ' Next runs whether or not the post happened, so each part is visited once.
                TPartTable.Next()
            End While
            ' The table is closed on both a normal end and a cancel. Counts already posted for
            ' earlier parts stay in place.
            TPartTable.Close()
            TPartTable.Dispose()
            ' The completion message appears only when every part was processed.
            If Not lResetCancelled Then MsgBox("Reset Complete", MsgBoxStyle.Information, "Reset Parts Inventory")
            Cursor.Current = Cursors.Default
            Me.BtnReset.Enabled = True
            Me.BtnExit.Enabled = True
            Me.LblMsg.Visible = False
        End If
    End Sub

    ' ***********************************************
    '   Calculate Purchases
    ' ***********************************************
    Private Function LoadPurchases(ByVal cPartNo As String) As Long
        ' Sums QTY over the INADJ rows for the part. A part with no rows gives 0.
        Dim PurchaseQty As Long = 0

        Dim CkFile As Boolean = True
        Dim StockAdjustTable As New DataSet

        Dim SelectString As String = "SELECT PARTNO, QTY FROM INADJ WHERE PARTNO = @PartNo"
' A failing Fill shows the error and runs the query again on Retry. The loop leaves once Fill
' succeeds and CkFile is cleared, or on Cancel, which stops the reset before this part is posted.
Nextl0:
        If CkFile Then
            Try
                Dim StockAdjustClientData As New VistaDBDataAdapter
                StockAdjustClientData.SelectCommand = New VistaDBCommand(SelectString.ToString, SysVar.TConn)
                StockAdjustClientData.SelectCommand.Parameters.AddWithValue("@PartNo", cPartNo.ToString)
                StockAdjustClientData.Fill(StockAdjustTable, "INADJ")
                CkFile = False
                StockAdjustClientData.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Purchases Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lResetCancelled = True
                    Return 0
                End If
            End Try
            GoTo Nextl0
        End If
        Dim i As Integer
        ' Each row's QTY is converted to Long as it is added to the running total.
        For i = 0 To StockAdjustTable.Tables("INADJ").Rows.Count - 1
            PurchaseQty = PurchaseQty + StockAdjustTable.Tables("INADJ").Rows(i).Item("QTY")
        Next
        StockAdjustTable.Dispose()
        LoadPurchases = PurchaseQty
    End Function

    ' ***********************************************
    '   Calculate Returns
    ' ***********************************************
    Private Function LoadReturns(ByVal cPartNo As String) As Long
        ' Sums QTY over the PARTRDET rows for the part. The caller subtracts this from purchases,
        ' and no rows give 0.
        Dim ReturnQty As Long = 0

        Dim CkFile As Boolean = True
        Dim ReturnTable As New DataSet

        Dim SelectString As String = "SELECT PARTNO, QTY FROM PARTRDET WHERE PARTNO = @PartNo"
' This is the same retry loop as in LoadPurchases. A Cancel sets the shared flag and returns 0.
Nextl0:
        If CkFile Then
            Try
                Dim ReturnClientData As New VistaDBDataAdapter
                ReturnClientData.SelectCommand = New VistaDBCommand(SelectString.ToString, SysVar.TConn)
                ReturnClientData.SelectCommand.Parameters.AddWithValue("@PartNo", cPartNo.ToString)
                ReturnClientData.Fill(ReturnTable, "PARTRDET")
                CkFile = False
                ReturnClientData.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Returns Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lResetCancelled = True
                    Return 0
                End If
            End Try
            GoTo Nextl0
        End If
        Dim i As Integer
        For i = 0 To ReturnTable.Tables("PARTRDET").Rows.Count - 1
            ReturnQty = ReturnQty + ReturnTable.Tables("PARTRDET").Rows(i).Item("QTY")
        Next
        ReturnTable.Dispose()
        LoadReturns = ReturnQty
    End Function

    ' *********************************************************************
    '   Load up Sold Parts for this part - Sold on Invoice Items
    ' *********************************************************************
    Private Function LoadSoldInvoice(ByVal cPartNo As String) As Long
        ' Sums QTY over the INVPART rows for the part. No rows give 0.
        Dim SoldQty As Long = 0

        Dim CkFile As Boolean = True
        Dim SoldTable As New DataSet

        Dim SelectString As String = "SELECT PARTNO, QTY FROM INVPART WHERE PARTNO = @PartNo"
' A failed Fill shows the error and runs the query again on Retry. Cancel stops the reset before
' this part is posted.
Nextl0:
        If CkFile Then
            Try
                Dim SoldClientData As New VistaDBDataAdapter
                SoldClientData.SelectCommand = New VistaDBCommand(SelectString.ToString, SysVar.TConn)
                SoldClientData.SelectCommand.Parameters.AddWithValue("@PartNo", cPartNo.ToString)
                SoldClientData.Fill(SoldTable, "INVPART")
                CkFile = False
                SoldClientData.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Sales Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lResetCancelled = True
                    Return 0
                End If
            End Try
            GoTo Nextl0
        End If
        Dim i As Integer
        For i = 0 To SoldTable.Tables("INVPART").Rows.Count - 1
            SoldQty = SoldQty + SoldTable.Tables("INVPART").Rows(i).Item("QTY")
        Next
        SoldTable.Dispose()
        LoadSoldInvoice = SoldQty
    End Function

    ' *********************************************************************
    '   Load up Sold Parts for this part - Sold on Open Work Orders
    ' *********************************************************************
    Private Function LoadSoldWorkOrder(ByVal cPartNo As String) As Long
        ' Sums QTY only for WOPART lines whose work order has no invoice. ORDERNUM is selected so
        ' each line's order header can be looked up.
        Dim SoldQty As Long = 0

        Dim CkFile As Boolean = True
        Dim SoldTable As New DataSet

        Dim SelectString As String = "SELECT ORDERNUM, PARTNO, QTY FROM WOPART WHERE PARTNO = @PartNo"
' This is the same retry-or-cancel loop as the other helpers, with the error titled for work
' orders.
Nextl0:
        If CkFile Then
            Try
                Dim SoldClientData As New VistaDBDataAdapter
                SoldClientData.SelectCommand = New VistaDBCommand(SelectString.ToString, SysVar.TConn)
                SoldClientData.SelectCommand.Parameters.AddWithValue("@PartNo", cPartNo.ToString)
                SoldClientData.Fill(SoldTable, "WOPART")
                CkFile = False
                SoldClientData.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Work Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lResetCancelled = True
                    Return 0
                End If
            End Try
            GoTo Nextl0
        End If
        Dim i As Integer
        Dim cNumb As Long
        For i = 0 To SoldTable.Tables("WOPART").Rows.Count - 1
            ' ORDERNUM is read as a Long and built into a key of the form ORDERNUM:n for the index
            ' search.
            cNumb = SoldTable.Tables("WOPART").Rows(i).Item("ORDERNUM")
            ' Find moves the shared SysVar.TWOrderTable cursor onto the matching order. Lines
            ' whose order is not found add nothing.
            If SysVar.TWOrderTable.Find("ORDERNUM:" & cNumb, "WORDER_ORDERNUM", False, False) Then
                ' Lines on orders with a nonzero Invoice are skipped. For example, 2 units on
                ' order 101 with Invoice 0 and 3 units on order 102 with Invoice 5001 give SoldQty
                ' = 2.
                If DBFOpen.GetInt64Data(SysVar.TWOrderTable, "Invoice") = 0 Then
                    SoldQty = SoldQty + SoldTable.Tables("WOPART").Rows(i).Item("QTY")
                End If
            End If
        Next
        ' The DataSet is disposed once the total is built. The work-order table stays open, since
        ' it belongs to SysVar.
        SoldTable.Dispose()
        LoadSoldWorkOrder = SoldQty
    End Function

End Class
