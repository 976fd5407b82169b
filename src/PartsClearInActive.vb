''' <summary>
''' Sets to zero the stock quantity of every part marked inactive, after two confirmations, and
''' leaves active parts untouched. ZeroQuantity walks PARTS in part-number order. For each part it
''' clears, it first posts an INADJ row carrying the negated quantity and then writes zero to Qty
''' and QtyIn on the part. The buttons are disabled while it runs and re-enabled after the
''' completion message, and the form then returns OK, as Exit also does.
''' </summary>
Public Class PartsClearInActive
    Private Sub PartsClearInActive_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnProceed, "Zero out all In-Active Inventory Item quantities. Please Backup data file before proceeding. CANNOT be Reversed.")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Zero out In-active Inventory Item Quantity")
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub PartsClearInActive_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    Private Sub PartsClearInActive_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab to move focus, and suppressing the key keeps the focused control
            ' from also handling Enter.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Exit returns the same OK result as a completed run.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnProceed_Click(sender As Object, e As EventArgs) Handles BtnProceed.Click
        If MsgBox("Zero out all In-Active Inventory Item quantities. Please Backup data file before proceeding. CANNOT be Reversed. Proceed?", MsgBoxStyle.YesNo, "Zero out Inventory Item Quantity") = vbYes Then
            If MsgBox("Are you Sure?", MsgBoxStyle.YesNo, "Zero Out All In-Active Inventory Item Quantity") = vbYes Then
                ZeroQuantity()
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    Private Sub ZeroQuantity()
        BtnProceed.Enabled = False
        ' The buttons are disabled for the whole loop so the run cannot be restarted or abandoned
        ' midway.
        BtnExit.Enabled = False
        Dim oPartTable As VistaDB.DDA.IVistaDBTable = DBFOpen.OpenOneFile("PARTS")
        Dim oInadjTable As VistaDB.DDA.IVistaDBTable = DBFOpen.OpenOneFile("INADJ")
        LblMsg.Visible = True
        ' DoEvents shows the label before the blocking loop starts, and the per-row Refresh keeps
        ' the part number on screen current.
        Application.DoEvents()
        ' Parts are visited in PartNo index order. Writing only Qty and QtyIn leaves the index key
        ' of the current row unchanged while walking.
        oPartTable.ActiveIndex = "PARTS_PARTNO"
        oPartTable.First()
        While Not oPartTable.EndOfTable
            LblMsg.Text = "Processing: " & DBFOpen.GetStrData(oPartTable, "PartNo").ToString.Trim & "   Please wait....."
            LblMsg.Refresh()
            Dim qty As Long = DBFOpen.GetInt64Data(oPartTable, "Qty")
            ' Only parts with Active false and a non-zero Qty are cleared. Active parts keep their
            ' counts even when non-zero. A part whose record cannot be locked is left as it is, with
            ' no adjustment entry.
            If qty <> 0 And DBFOpen.GetBooleanData(oPartTable, "Active") = False AndAlso DBFOpen.LockRecord(oPartTable, "Parts Inventory Record") Then
                Dim adjid As Long = SysFunc.ReturnNextInt64Id("INADJ", "ADJID")
                oInadjTable.Insert()
                oInadjTable.PutInt64("AdjId", adjid)
                oInadjTable.PutString("PartNo", DBFOpen.GetStrData(oPartTable, "PartNo").ToString.Trim)
                oInadjTable.PutString("Vendor", DBFOpen.GetStrData(oPartTable, "Vendor").ToString.Trim)
                oInadjTable.PutDouble("Price", DBFOpen.GetDoubleData(oPartTable, "Price"))
                oInadjTable.PutInt64("PoNum", 0)
                oInadjTable.PutString("Notes", "Inventory Item To Zero")
                oInadjTable.PutString("Type", "ADJ")
                ' An inactive part with Qty 12 gets an adjustment of -12, and one with Qty -4 gets
                ' +4, so its total nets to zero.
                oInadjTable.PutInt64("Qty", qty * -1)
                oInadjTable.PutDouble("Cost", DBFOpen.GetDoubleData(oPartTable, "Cost"))
                oInadjTable.PutInt64("CoreQty", 0)
                oInadjTable.PutDouble("CoreCost", 0)
                oInadjTable.PutInt64("PoDetId", 0)
                oInadjTable.PutDateTime("DateRec", Now.Date)
                oInadjTable.PutString("PayableInvoice", "")
                oInadjTable.PutBoolean("PayablePosted", True)
                oInadjTable.PutBoolean("PayInvBlank", True)
                oInadjTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                oInadjTable.PutDateTime("ChgDate", Now)
                oInadjTable.Post()
                ' The new adjustment row is unlocked right after it is posted, before the part row
                ' is changed.
                oInadjTable.Unlock(oInadjTable.CurrentRow.RowId)
                ' The part record was locked before the adjustment was written.
                oPartTable.PutInt64("Qty", 0)
                oPartTable.PutInt64("QtyIn", 0)
                oPartTable.Post()
                oPartTable.Unlock(oPartTable.CurrentRow.RowId)
            End If
            oPartTable.Next()
        End While
        oPartTable.Close()
        oPartTable.Dispose()
        oInadjTable.Close()
        oInadjTable.Dispose()
        LblMsg.Visible = False
        ' This message is shown even when no inactive part had stock or every lock failed.
        MsgBox("In-Active Inventory Items Quantity set to zero complete.", MsgBoxStyle.Information, "Set In-Active Inventory Items Quantity to zero")
        BtnProceed.Enabled = True
        BtnExit.Enabled = True
    End Sub
End Class
