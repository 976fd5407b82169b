' A Windows form that records parts received against one purchase order detail line, and the
' vendor payable invoices linked to that P/O. Load opens the PODET, INADJ and PARTS tables, fills
' LstInvoice from POINVWO, and then fills the entry fields from the detail row and its part.
' Saving writes an "IN" adjustment row and adds the quantity to the part's stock. It then has
' DBFOpen update the P/O status, rewrites the P/O's payable invoice links from LstInvoice, and
' updates the P/O total. Option Compare Text makes the string "=" tests here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class PoInAdj
    ''' <summary>
    ''' P/O number from the constructor. It is an Int64, so joining it into SQL text yields only
    ''' digits.
    ''' </summary>
    Private nPoNum As Int64
    ''' <summary>
    ''' Detail row id from the constructor, reloaded from the found row in LoadInAdjRec and written
    ''' to each adjustment row.
    ''' </summary>
    Private nPoDetId As Int64
    ''' <summary>
    ''' QtyOut of the detail row, the upper bound checked in C1NQty_Validating. Zero turns that
    ''' check off.
    ''' </summary>
    Private nPoQty As Int64
    Private cPartNo As String
    ''' <summary>
    ''' These three tables are opened in Load and closed and disposed in FormClosing, so every other
    ''' method needs Load to have run.
    ''' </summary>
    Private TPODetailTable As IVistaDBTable
    Private TPAdjustPTable As IVistaDBTable
    Private TInventoryTable As IVistaDBTable

    ''' <summary>
    ''' Only stores the two ids. All table and database work waits for the Load event.
    ''' </summary>
    Public Sub New(ByVal nPo As Int64, ByVal nPoId As Int64)
        InitializeComponent()

        nPoNum = nPo
        nPoDetId = nPoId
    End Sub

    ''' <summary>
    ''' Adds each non-blank PAYABLEINVOICE of every POINVWO row for this P/O to LstInvoice, whatever
    ''' the row's POTYPE.
    ''' </summary>
    Private Sub LoadPayableInvoice()
        Dim lsql As String
        Dim linerror As Boolean
        Dim lds As DataSet

        linerror = True
        lds = New DataSet

        lsql = "SELECT * FROM POINVWO WHERE PONUM = " & nPoNum
        ' The query is repeated after each error message. The loop ends when the fill succeeds
        ' or the user cancels.
        While linerror = True
            Try
                Dim ldba As VistaDBDataAdapter = New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(lsql.ToString, TConn)}
                ldba.Fill(lds, "POINVWO")
                linerror = False
                ldba.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "P/O Linked Records Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    linerror = False
                    ' On cancel an empty table is added, so the loop below still finds "POINVWO"
                    ' and simply adds nothing.
                    If Not lds.Tables.Contains("POINVWO") Then lds.Tables.Add("POINVWO")
                End If
            End Try
        End While

        For i As Int32 = 0 To lds.Tables("POINVWO").Rows.Count - 1
            If lds.Tables("POINVWO").Rows(i)("PAYABLEINVOICE").ToString.Trim.Length > 0 Then
                Me.LstInvoice.Items.Add(lds.Tables("POINVWO").Rows(i)("PAYABLEINVOICE").ToString.Trim)
            End If
        Next
        lds.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the form from the detail row found by PODETID. If no row is found, the vendor and part
    ''' labels are reset, the quantity and part number stay zero and empty, and the other fields
    ''' keep what they held.
    ''' </summary>
    Private Sub LoadInAdjRec()
        Dim cVendor As String

        LblVendor.ResetText()
        LblPart.ResetText()
        C1NPoNum.Value = nPoNum
        nPoQty = 0
        cPartNo = ""

        If TPODetailTable.Find("PODETID:" & nPoDetId, "PODET_PODETID", False, False) = True Then
            cPartNo = DBFOpen.GetStrData(TPODetailTable, "PARTNO").ToString.Trim
            TxtVendor.Clear()
            TxtPartNo.Clear()
            TxtPartNo.Text = cPartNo.ToString
            TxtUserPoNum.Text = DBFOpen.GetStrData(TPODetailTable, "UserPoNum").ToString.Trim
            ' Overwrites the constructor's id with the stored value, which BtnSave later writes to
            ' INADJ.
            nPoDetId = DBFOpen.GetInt64Data(TPODetailTable, "PoDetId")
            nPoQty = DBFOpen.GetInt64Data(TPODetailTable, "QtyOut")
            C1NQty.Value = nPoQty
            C1NCost.Value = DBFOpen.GetDoubleData(TPODetailTable, "Price")
            cVendor = DBFOpen.GetStrData(TPODetailTable, "Vendor").ToString.Trim
            ' The vendor goes through FillInSpace with width 20 before the name lookup. The
            ' textbox shows the trimmed form.
            cVendor = FillInSpace(cVendor.ToString, 20)
            TxtVendor.Text = cVendor.ToString.Trim
            LblVendor.Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVendor.ToString, "NAME", "").ToString.Trim

            ' Defaults for a new receipt: today's date, empty notes and a zero selling price. The
            ' part's own price replaces the zero when the part is found.
            C1DDateRec.Value = Now.Date
            TxtNotes.Clear()
            C1NPrice.Value = 0
            LblPart.ResetText()
            cPartNo = FillInSpace(cPartNo.ToString, 20)
            If TInventoryTable.Find("PARTNO:" & PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) = True Then
                C1NPrice.Value = DBFOpen.GetDoubleData(TInventoryTable, "Price")
                LblPart.Text = DBFOpen.GetStrData(TInventoryTable, "Descript").ToString.Trim
            End If
        End If

        ' Identifying fields are locked, so the saved row's vendor, P/O, part and user P/O come
        ' from the detail row. Date, quantity, cost, price and notes stay editable.
        TxtVendor.Enabled = False
        C1NPoNum.Enabled = False
        TxtPartNo.Enabled = False
        TxtUserPoNum.Enabled = False
        C1DDateRec.Focus()
    End Sub

    Private Sub PoInAdj_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Assigning Nothing to the Int64 fields sets them to 0.
        nPoNum = Nothing
        nPoDetId = Nothing
        nPoQty = Nothing
        cPartNo = Nothing

        ' Each table is closed before it is disposed.
        TPODetailTable.Close()
        TPAdjustPTable.Close()
        TInventoryTable.Close()

        TPODetailTable.Dispose()
        TPAdjustPTable.Dispose()
        TInventoryTable.Dispose()

        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so it moves to the next field. Suppressing the key stops Enter from
    ''' also reaching the focused control.
    ''' </summary>
    Private Sub PoInAdj_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim lkey As Keys

        lkey = e.KeyCode

        If lkey = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PoInAdj_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The tables must be open before LoadPayableInvoice and LoadInAdjRec run below, because
        ' LoadInAdjRec reads PODET and PARTS.
        TPODetailTable = DBFOpen.OpenOneFile("PODET")
        TPAdjustPTable = DBFOpen.OpenOneFile("INADJ")
        TInventoryTable = DBFOpen.OpenOneFile("PARTS")

        ToolTip.SetToolTip(C1NPrice, "Enter Selling Price per unit")
        ToolTip.SetToolTip(C1DDateRec, "Enter Date Received")
        ToolTip.SetToolTip(C1NCost, "Enter Cost per unit")
        ToolTip.SetToolTip(C1NQty, "Enter Quantity received or Quantity to Adjust")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes to this Adjustment or receipt of Parts")
        ToolTip.SetToolTip(BtnSave, "Save Part Received Record")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Part Received Screen")

        ToolTip.SetToolTip(TxtPayableInvoice, "Enter Payable (Vendor) Invoice Number from Vendor that Purchase Order is Billed under.")
        ToolTip.SetToolTip(LstInvoice, "Payable (Vendor) Invoice #'s applied to this Purchase Order (P/O). Press Delete Key to Delete (Remove) Invoice Number from List")

        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        TxtPayableInvoice.CharacterCasing = CharacterCasing.Upper

        LoadPayableInvoice()
        LoadInAdjRec()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Setting DialogResult closes a modal form, which raises FormClosing and releases the
        ' tables.
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim lnId As Int64

        ' The part record is locked before the adjustment row is written, so a part that another
        ' user holds leaves nothing posted. If the part is missing, the "IN" row remains and stock
        ' is unchanged.
        If TInventoryTable.Find("PARTNO:" & PrepareStr(FillInSpace(TxtPartNo.Text.ToString.Trim, 20)), "PARTS_PARTNO", False, False) AndAlso DBFOpen.LockRecord(TInventoryTable, "Parts Inventory Record") = False Then
            Exit Sub
        End If

        ' New AdjId for the adjustment row, taken from ReturnNextInt64Id for INADJ.
        lnId = ReturnNextInt64Id("INADJ", "ADJID")

        TPAdjustPTable.Insert()
        TPAdjustPTable.PutInt64("AdjId", lnId)
        TPAdjustPTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
        TPAdjustPTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
        TPAdjustPTable.PutDouble("Price", C1NPrice.Value)
        TPAdjustPTable.PutInt64("PoNum", C1NPoNum.Value)
        TPAdjustPTable.PutString("Notes", TxtNotes.Text.ToString)
        TPAdjustPTable.PutString("Type", "IN")
        TPAdjustPTable.PutInt64("Qty", C1NQty.Value)
        TPAdjustPTable.PutDouble("Cost", C1NCost.Value)
        TPAdjustPTable.PutInt64("PoDetId", nPoDetId)

        ' A cleared date picker falls back to today's date, so DateRec is always set.
        If C1DDateRec.ValueIsDbNull = False Then
            TPAdjustPTable.PutDateTime("DateRec", C1DDateRec.Value)
        Else
            TPAdjustPTable.PutDateTime("DateRec", Now.Date)
        End If

        ' The adjustment row is stored with a blank payable invoice and flagged as posted. Invoice
        ' links are kept in POINVWO instead.
        TPAdjustPTable.PutString("PayableInvoice", "")
        TPAdjustPTable.PutBoolean("PayablePosted", True)
        TPAdjustPTable.PutBoolean("PayInvBlank", True)

        TPAdjustPTable.PutString("UserId", iUserId.ToString.Trim)
        TPAdjustPTable.PutDateTime("ChgDate", Now)
        TPAdjustPTable.Post()
        ' The inserted row is unlocked right after Post so other users can edit it.
        TPAdjustPTable.Unlock(TPAdjustPTable.CurrentRow.RowId)

        cPartNo = TxtPartNo.Text.ToString.Trim
        cPartNo = FillInSpace(cPartNo.ToString, 20)

        ' The part is found again by the FillInSpace form of the textbox, because the first lookup
        ' above only guards the lock.
        If TInventoryTable.Find("PARTNO:" & PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) = True Then
            If DBFOpen.LockRecord(TInventoryTable, "Parts Inventory Record") = True Then
                Dim ldPrice As Double
                Dim ldCost As Double
                Dim lnQty As Int64
                Dim lnQtyIn As Int64

                ldPrice = C1NPrice.Value
                ldCost = C1NCost.Value
                lnQty = C1NQty.Value

                ' Stock is incremented, not replaced. For example, receiving 5 with QtyIn 20 and
                ' Qty 12 stores QtyIn 25 and Qty 17.
                lnQtyIn = lnQty + DBFOpen.GetInt64Data(TInventoryTable, "QtyIn")
                lnQty = lnQty + DBFOpen.GetInt64Data(TInventoryTable, "Qty")

                TInventoryTable.PutInt64("Qty", lnQty)
                TInventoryTable.PutInt64("QtyIn", lnQtyIn)
                ' Price and cost are written only when positive, so a zero entry keeps the part's
                ' existing values.
                If ldPrice > 0 Then TInventoryTable.PutDouble("Price", ldPrice)
                If ldCost > 0 Then TInventoryTable.PutDouble("Cost", ldCost)
                If TxtVendor.Text.ToString.Trim.Length > 0 Then TInventoryTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
                TInventoryTable.Post()
                TInventoryTable.Unlock(TInventoryTable.CurrentRow.RowId)
            End If
        End If

        ' Runs after the stock update: first the completion status, then the invoice links, then
        ' the P/O total.
        CheckUpDatePoNum()
        UpdatePOPayableInvoiceTable()

        DBFOpen.UpdatePOTotalAmount(C1NPoNum.Value)

        ' OK closes the modal form and tells the caller a receipt was saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub CheckUpDatePoNum()
        ' Passes the P/O number and the detail id to DBFOpen.UpdatePOCompleteStatus.
        DBFOpen.UpdatePOCompleteStatus(C1NPoNum.Value, nPoDetId)
    End Sub

    ''' <summary>
    ''' e.Cancel is never set, so focus always moves on. Over-receipt and a zero quantity only warn.
    ''' For example, with 10 ordered and 12 entered, answering No resets the quantity to 10, and Yes
    ''' keeps 12.
    ''' </summary>
    Private Sub C1NQty_Validating(sender As Object, e As CancelEventArgs) Handles C1NQty.Validating

        If nPoQty > 0 AndAlso C1NQty.Value > nPoQty Then
            If MsgBox("Quantity received more then Quantity Ordered. Proceed?", MsgBoxStyle.YesNo, "Quantity Check") = MsgBoxResult.No Then
                C1NQty.Value = nPoQty
            End If
        End If

        If C1NQty.Value = 0 Then MsgBox("Please enter quantity received!", MsgBoxStyle.Critical, "Quantity Validation")
    End Sub

    ''' <summary>
    ''' Replaces this P/O's payable links. It deletes the matching POINVWO rows, then inserts one
    ''' row per list entry. Cancel on a delete error returns before any inserts, so the existing
    ''' rows are kept.
    ''' </summary>
    Private Sub UpdatePOPayableInvoiceTable()
        Dim lsql As String
        Dim linerror As Boolean

        linerror = True

        ' Only rows of this P/O whose POTYPE equals this literal are deleted. Link rows of other
        ' types stay.
        lsql = "DELETE FROM POINVWO WHERE PONUM = " & nPoNum & " AND POTYPE = 'PAY  '"

        While linerror = True
            Try
                ' The adapter only holds the command. ExecuteNonQuery runs the delete directly,
                ' without a DataSet.
                Dim ldba As VistaDBDataAdapter = New VistaDBDataAdapter With {.DeleteCommand = New VistaDBCommand(lsql.ToString, TConn)}
                ldba.DeleteCommand.ExecuteNonQuery()
                linerror = False
                ldba.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Purchase Order Header Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End Try
        End While

        UpdateLstInvoiceToDB()
    End Sub

    Private Sub UpdateLstInvoiceToDB()
        Dim cId As String

        ' Inserts run in list order, and blank entries are skipped.
        For i As Int32 = 0 To Me.LstInvoice.Items.Count - 1
            cId = Me.LstInvoice.Items(i).ToString.Trim
            If cId.ToString.Trim.Length > 0 Then
                AddtoPOPayInv(cId)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Inserts one POINVWO link row with INVOICE and WONUM set to 0. Cancel on an error skips only
    ''' this invoice, and the caller goes on with the rest.
    ''' </summary>
    Private Sub AddtoPOPayInv(ByVal cId As String)
        Dim lsql As String
        Dim linerror As Boolean
        Dim fld As String
        Dim val As String
        Dim [cType] As String

        linerror = True

        fld = "(PONUM, POTYPE, INVOICE, WONUM, PAYABLEINVOICE)"

        [cType] = "PAY"
        val = "VALUES (" & nPoNum & ", " & PrepareStr([cType].ToString) & ", 0, 0, @PAYABLEINVOICE)"

        lsql = "INSERT INTO POINVWO " & fld.ToString.Trim & " " & val.ToString

        While linerror = True
            Try
                Dim ldba As VistaDBDataAdapter = New VistaDBDataAdapter With {.InsertCommand = New VistaDBCommand(lsql.ToString, TConn)}
                ' The invoice number is bound as a parameter rather than joined into the SQL text.
                ldba.InsertCommand.Parameters.AddWithValue("@PAYABLEINVOICE", cId.ToString.Trim)
                ldba.InsertCommand.ExecuteNonQuery()
                linerror = False
                ldba.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Purchase Order - Invoice/Work Order Number Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    linerror = False
                End If
            End Try
        End While
    End Sub

    Private Sub LstInvoice_KeyDown(sender As Object, e As KeyEventArgs) Handles LstInvoice.KeyDown
        ' The removal reaches the database only on save, when UpdatePOPayableInvoiceTable rewrites
        ' all links from the list.
        If e.KeyCode = Keys.Delete Then Me.LstInvoice.Items.Remove(Me.LstInvoice.SelectedItem)
    End Sub

    ''' <summary>
    ''' Checks a typed invoice number against PAYABLE for this vendor and adds it to LstInvoice
    ''' once. A known invoice already in the list is not added, and its text stays in the box. An
    ''' unknown invoice can be created through the PayablePO dialog, and the box is then cleared
    ''' either way.
    ''' </summary>
    Private Sub TxtPayableInvoice_Validating(sender As Object, e As CancelEventArgs) Handles TxtPayableInvoice.Validating
        Dim lcInvoiceNum As String
        Dim lcVendor As String
        Dim lbFound As Boolean

        lcInvoiceNum = Me.TxtPayableInvoice.Text.ToString.Trim.ToUpper

        If lcInvoiceNum.ToString.Trim.Length > 0 Then
            lcVendor = Me.TxtVendor.Text.ToString.Trim
            lcVendor = FillInSpace(lcVendor.ToString, 20)

            ' After FillInSpace the value is trimmed again for each comparison. For example, "
            ' ab12" is uppercased and trimmed to "AB12", then matches a listed "AB12".
            lcInvoiceNum = FillInSpace(lcInvoiceNum.ToString, 20)

            lbFound = DBFOpen.CheckIfRecordExists("PAYABLE", "INVOICENUM", "VENDOR", "", lcInvoiceNum.ToString, lcVendor.ToString, "")
            If lbFound = True Then
                For i As Int32 = 0 To Me.LstInvoice.Items.Count - 1
                    If lcInvoiceNum.ToString.Trim.ToUpper = Me.LstInvoice.Items(i).ToString.Trim.ToUpper Then
                        lcInvoiceNum = ""
                        Exit For
                    End If
                Next

                If lcInvoiceNum.ToString.Trim.Length > 0 Then
                    Me.LstInvoice.Items.Add(lcInvoiceNum.ToString.Trim)
                    Me.TxtPayableInvoice.Text = ""
                End If
            Else
                If MsgBox("Payable Invoice NOT In Payables. Add Payable Invoice?", MsgBoxStyle.YesNo, "Add Payable Invoice") = MsgBoxResult.Yes Then
                    Dim lbInList As Boolean = False
                    For i As Int32 = 0 To Me.LstInvoice.Items.Count - 1
                        If lcInvoiceNum.ToString.Trim.ToUpper = Me.LstInvoice.Items(i).ToString.Trim.ToUpper Then
                            lbInList = True
                            Exit For
                        End If
                    Next
                    If lbInList = False Then
                        Me.LstInvoice.Items.Add(lcInvoiceNum.ToString.Trim)
                        Me.TxtPayableInvoice.Text = ""
                    End If
                    ' The dialog opens even when the invoice was already listed, so the payable
                    ' can still be created.
                    Dim f As PayablePO = New PayablePO(lcVendor.ToString.Trim, lcInvoiceNum.ToString.Trim, nPoNum)
                    f.ShowDialog(Me)
                    f.Dispose()
                End If
                Me.TxtPayableInvoice.Text = ""
            End If
        End If
    End Sub
End Class
