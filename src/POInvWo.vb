' Edits the links between one purchase order and three kinds of numbers: vendor payable invoices,
' customer invoices and work orders. All of them are stored as rows of the POINVWO table keyed by
' PONUM. On load the rows are read and split across three list boxes by which column holds a
' value. Entries are added through validated input fields, where F5 or a double click opens lookup
' dialogs that hand the choice back through SysVar.iStrData, and the Delete key removes them.
' Saving deletes every row for the PO and then inserts one row per list entry, so the lists are
' the whole record. Option Compare Text makes string = comparisons in this file ignore case.
Option Compare Text

Imports VistaDB.Provider

Public Class POInvWo

    ''' <summary>
    ''' The PO being edited, concatenated as the PONUM value into every SELECT, DELETE and INSERT
    ''' here.
    ''' </summary>
    Private nPoNum As Long
    ''' <summary>
    ''' Trimmed and upper-cased in the constructor. TxtPayableInvoice_Validating later pads it to 20
    ''' characters in place, and the padded value stays in this field for later lookups and for the
    ''' PayablePO dialog.
    ''' </summary>
    Private cVendor As String
    ''' <summary>
    ''' Shared by the write routines: any of them sets it when the user answers Cancel to an error,
    ''' and BtnSave_Click reads it to decide whether to close with OK.
    ''' </summary>
    Private lWriteCancelled As Boolean

    Public Sub New(ByVal nPo As Long, cVend As String)
        MyBase.New()
        Me.InitializeComponent()

        nPoNum = nPo
        cVendor = cVend.ToString.Trim.ToUpper
    End Sub

    ''' <summary>
    ''' Blanks SysVar.iStrData before opening the lookup, seeded with the current value. Only on OK
    ''' is the text the dialog left there converted with Val and put in the field, so Val(" ")
    ''' yielding 0 means an empty pick clears it.
    ''' </summary>
    Private Sub LookWorkOrderNumber()
        SysVar.iStrData = " "
        Dim F As New LookWorkOrder(CLng(C1NWorkOrderNumber.Value))
        If F.ShowDialog() = DialogResult.OK Then
            C1NWorkOrderNumber.Value = Val(SysVar.iStrData.ToString)
        End If
        F.Dispose()
    End Sub

    Private Sub LookInvoiceNum()
        SysVar.iStrData = " "
        Dim F As New LookInv(CLng(C1NInvoice.Value), True)
        If F.ShowDialog() = DialogResult.OK Then
            C1NInvoice.Value = Val(SysVar.iStrData.ToString)
        End If
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Reads all POINVWO rows for the PO and retries on error until success or Cancel.
    ''' </summary>
    Private Sub LoadPayableInvoice()
        Dim Retry As Boolean = True
        Dim PayInvDs As New DataSet
        Dim I As Integer
        Dim cSQLString As String = "SELECT * FROM POINVWO WHERE PONUM = " & CStr(nPoNum)

        Do While Retry
            Try
                Dim Da As New VistaDBDataAdapter
                Da.SelectCommand = New VistaDBCommand(cSQLString.ToString, SysVar.TConn)
                Da.Fill(PayInvDs, "POINVWO")
                Retry = False
                Da.Dispose()
            Catch Myexception As Exception
                If MsgBox(Myexception.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "P/O Linked Records Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Retry = False
                    ' After Cancel an empty POINVWO table is added so the row loop below runs zero
                    ' times instead of failing on a missing table.
                    If Not PayInvDs.Tables.Contains("POINVWO") Then PayInvDs.Tables.Add("POINVWO")
                End If
            End Try
        Loop

        ' Each row goes to the list whose column is set. For example, a row saved by AddtoPOInvWo
        ' with INVOICE 1234 and WONUM 0 has PAYABLEINVOICE "  ", which trims to empty, so it lands
        ' only in LstInvoice.
        For I = 0 To PayInvDs.Tables("POINVWO").Rows.Count - 1
            If PayInvDs.Tables("POINVWO").Rows(I).Item("PAYABLEINVOICE").ToString().Trim.Length > 0 Then
                LstApInvoice.Items.Add(PayInvDs.Tables("POINVWO").Rows(I).Item("PAYABLEINVOICE").ToString().Trim())
            End If

            If PayInvDs.Tables("POINVWO").Rows(I).Item("INVOICE") > 0 Then
                LstInvoice.Items.Add(PayInvDs.Tables("POINVWO").Rows(I).Item("INVOICE"))
            End If

            If PayInvDs.Tables("POINVWO").Rows(I).Item("WONUM") > 0 Then
                LstWONum.Items.Add(PayInvDs.Tables("POINVWO").Rows(I).Item("WONUM"))
            End If
        Next I

        PayInvDs.Dispose()

    End Sub

    ''' <summary>
    ''' Clears the PO number when the form closes.
    ''' </summary>
    Private Sub POInvWo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        nPoNum = 0
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter acts as Tab and moves focus to the next control. Suppressing the key press keeps the
    ''' Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub POInvWo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub POInvWo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtPayableInvoice, "Enter Payable (Vendor) Invoice Number from Vendor that Purchase Order is Billed under.")
        ToolTip.SetToolTip(LstApInvoice, "Payable (Vendor) Invoice #'s applied to this Purchase Order (P/O). Press Delete Key to Delete (Remove) Invoice Number from List")
        ToolTip.SetToolTip(C1NInvoice, "Enter A/R (Customer) Invoice this Purchase Order (P/O) is for. Press F5 or Double Click to select Invoice # from Invoice List ")
        ToolTip.SetToolTip(C1NWorkOrderNumber, "Enter Work Order this Purchase Order (P/O) is for. Press F5 or Double Click to select Work Order # from Work Order List ")
        ToolTip.SetToolTip(LstInvoice, "A/R (Customer) Invoice #'s applied to by this Purchase Order (P/O). Press Delete Key to Delete (Remove) Invoice Number from List")
        ToolTip.SetToolTip(LstWONum, "Work Order #'s applied to by this Purchase Order (P/O). Press Delete Key to Delete (Remove) Invoice Number from List")
        ToolTip.SetToolTip(BtnSave, "Save Part PO Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Changes or Additions")

        ' Lists are filled before the PO number label is shown.
        LoadPayableInvoice()

        LblPoNum.Text = CStr(nPoNum)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' DialogResult No closes the modal form without any database write.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Reset first so a Cancel from an earlier save attempt does not block this one.
        lWriteCancelled = False
        UpdatePOPayableInvoiceTable()
        ' If the DELETE was cancelled nothing is inserted, so the existing rows are left as they
        ' were.
        If lWriteCancelled Then Exit Sub
        UpdateLstAPInvoiceToDB()
        UpdateLstInvoiceToDB()

        ' OK is set only after every write has succeeded. Each write loop shows the error and
        ' retries, and leaves on success or on Cancel, which keeps the form open to save again.
        If lWriteCancelled Then Exit Sub
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Removes every POINVWO row for this PO; the inserts that follow rebuild them from the three
    ''' lists.
    ''' </summary>
    Private Sub UpdatePOPayableInvoiceTable()
        Dim Retry As Boolean = True
        Dim cSQLString As String = "DELETE FROM POINVWO WHERE PONUM = " & CStr(nPoNum)

        Do While Retry
            Try
                Dim Da As New VistaDBDataAdapter
                Da.DeleteCommand = New VistaDBCommand(cSQLString.ToString, SysVar.TConn)
                Da.DeleteCommand.ExecuteNonQuery()
                Retry = False
                Da.Dispose()
            Catch Myexception As Exception
                If MsgBox(Myexception.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Purchase Order Header Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Retry = False
                    lWriteCancelled = True
                End If
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Inserts one PAY row per non-blank entry. A cancelled insert sets lWriteCancelled, but the
    ''' remaining entries are still attempted.
    ''' </summary>
    Private Sub UpdateLstAPInvoiceToDB()
        Dim nRow As Integer
        Dim cId As String

        For nRow = 0 To LstApInvoice.Items.Count - 1 Step 1
            cId = LstApInvoice.Items(nRow).ToString.Trim
            If cId.ToString.Trim.Length > 0 Then
                AddtoPOPayInv(cId)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a row with POTYPE PAY, INVOICE and WONUM 0 and the quoted payable invoice number, so
    ''' LoadPayableInvoice will place it only in LstApInvoice.
    ''' </summary>
    Private Sub AddtoPOPayInv(cId As String)
        Dim Retry As Boolean = True
        Dim cSqlCmd As String
        Dim cSqlFld As String = "(PONUM, POTYPE, INVOICE, WONUM, PAYABLEINVOICE)"
        Dim cSqlVal As String
        Dim [cType] As String = "PAY"

        cSqlVal = "VALUES (" &
                  CStr(nPoNum) & ", " &
                  SysFunc.PrepareStr([cType].ToString) & ", " &
                  "0" & ", " &
                  "0" & ", " &
                  SysFunc.PrepareStr(cId.ToString.Trim) & ")"

        cSqlCmd = "INSERT INTO POINVWO " & cSqlFld.ToString.Trim & " " &
                                           cSqlVal.ToString

        Do While Retry
            Try
                Dim Da As New VistaDBDataAdapter
                Da.InsertCommand = New VistaDBCommand(cSqlCmd.ToString, SysVar.TConn)
                Da.InsertCommand.ExecuteNonQuery()
                Retry = False
                Da.Dispose()
            Catch Myexception As Exception
                If MsgBox(Myexception.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Purchase Order - Invoice/Work Order Number Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Retry = False
                    lWriteCancelled = True
                End If
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Removing an entry here only changes the list; the table changes on the next save.
    ''' </summary>
    Private Sub LstAPInvoice_KeyDown(sender As Object, e As KeyEventArgs) Handles LstApInvoice.KeyDown
        If e.KeyCode = Keys.Delete Then
            LstApInvoice.Items.Remove(LstApInvoice.SelectedItem)
        End If
    End Sub

    ''' <summary>
    ''' Accepts a payable invoice number when focus leaves the box. The vendor and the id are padded
    ''' to 20 characters for the PAYABLE lookup on INVOICENUM and VENDOR. A match is added to the
    ''' list unless already present, after which the box is cleared. A number not on file asks
    ''' whether to add it, and on Yes adds it to the list and opens PayablePO.
    ''' </summary>
    Private Sub TxtPayableInvoice_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPayableInvoice.Validating
        Dim cId As String = TxtPayableInvoice.Text.ToString.Trim.ToUpper
        Dim I As Integer

        If cId.ToString.Trim.Length > 0 Then
            cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
            cId = SysFunc.FillInSpace(cId.ToString, 20)
            If DBFOpen.CheckIfRecordExists("PAYABLE", "INVOICENUM", "VENDOR", "", cId.ToString, cVendor.ToString, "") = True Then
                For I = 0 To LstApInvoice.Items.Count - 1 Step 1
                    ' Trimmed comparison, so the padded id matches a list entry stored without
                    ' padding; a duplicate is blanked and not added again.
                    If cId.ToString.Trim.ToUpper = LstApInvoice.Items(I).ToString.Trim.ToUpper Then
                        cId = ""
                        Exit For
                    End If
                Next

                If cId.ToString.Trim.Length > 0 Then
                    LstApInvoice.Items.Add(cId.ToString.Trim())
                    TxtPayableInvoice.Text = ""
                End If
            Else
                If MsgBox("Payable Invoice NOT In Payables. Add Payable Invoice?", MsgBoxStyle.YesNo, "Add Payable Invoice") = MsgBoxResult.Yes Then
                    For I = 0 To LstApInvoice.Items.Count - 1 Step 1
                        If cId.ToString.Trim.ToUpper = LstApInvoice.Items(I).ToString.Trim.ToUpper Then
                            cId = ""
                            Exit For
                        End If
                    Next

                    If cId.ToString.Trim.Length > 0 Then
                        LstApInvoice.Items.Add(cId.ToString.Trim())
                        TxtPayableInvoice.Text = ""
                    End If

                    ' Opened even if the number was already in the list, with the PO number passed
                    ' so the new payable can refer to it.
                    Dim F As New PayablePO(cVendor.ToString.Trim, cId.ToString.Trim, nPoNum)
                    F.ShowDialog(Me)
                    F.Dispose()
                End If

                ' Reached whether the user answers Yes or No, so the text box is always emptied
                ' once a non-matching number has been dealt with.
                TxtPayableInvoice.Text = ""

            End If


        End If
    End Sub

    ''' <summary>
    ''' Writes LstInvoice entries as INV rows and then LstWONum entries as WO rows, skipping any
    ''' value of 0 or less.
    ''' </summary>
    Private Sub UpdateLstInvoiceToDB()
        Dim nRow As Integer
        Dim nId As Long

        For nRow = 0 To LstInvoice.Items.Count - 1 Step 1
            nId = CLng(LstInvoice.Items(nRow))
            If nId > 0 Then
                AddtoPOInvWo(nId, "INVOICE")
            End If
        Next

        For nRow = 0 To LstWONum.Items.Count - 1 Step 1
            nId = CLng(LstWONum.Items(nRow))
            If nId > 0 Then
                AddtoPOInvWo(nId, "WO")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any cWhich other than INVOICE (compared trimmed and upper-cased) yields a WO row. The id
    ''' goes into the INVOICE or the WONUM column to match, and the other column gets 0.
    ''' </summary>
    Private Sub AddtoPOInvWo(nId As Long, cWhich As String)
        Dim Retry As Boolean = True
        Dim cSqlCmd As String
        Dim cSqlFld As String = "(PONUM, POTYPE, INVOICE, WONUM, PAYABLEINVOICE)"
        Dim cSqlVal As String
        Dim [cType] As String

        If cWhich.ToString.Trim.ToUpper = "INVOICE" Then
            [cType] = "INV"
            ' PAYABLEINVOICE gets a two-space literal, which trims to empty on load and keeps the
            ' row out of LstApInvoice.
            cSqlVal = "VALUES (" &
                      CStr(nPoNum) & ", " &
                      SysFunc.PrepareStr([cType].ToString) & ", " &
                      CStr(nId) & ", " &
                      "0" & ", " &
                      "'  '" & ")"
        Else
            [cType] = "WO"
            cSqlVal = "VALUES (" &
                      CStr(nPoNum) & ", " &
                      SysFunc.PrepareStr([cType].ToString) & ", " &
                      "0" & ", " &
                      CStr(nId) & ", " &
                      "'  '" & ")"
        End If

        cSqlCmd = "INSERT INTO POINVWO " & cSqlFld.ToString.Trim & " " &
                                           cSqlVal.ToString

        Do While Retry
            Try
                Dim Da As New VistaDBDataAdapter
                Da.InsertCommand = New VistaDBCommand(cSqlCmd.ToString, SysVar.TConn)
                Da.InsertCommand.ExecuteNonQuery()
                Retry = False
                Da.Dispose()
            Catch Myexception As Exception
                If MsgBox(Myexception.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Purchase Order - Invoice/Work Order Number Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Retry = False
                    lWriteCancelled = True
                End If
            End Try
        Loop
    End Sub

    Private Sub LstInvoice_KeyDown(sender As Object, e As KeyEventArgs) Handles LstInvoice.KeyDown
        If e.KeyCode = Keys.Delete Then
            LstInvoice.Items.Remove(LstInvoice.SelectedItem)
        End If
    End Sub

    Private Sub LstWONum_KeyDown(sender As Object, e As KeyEventArgs) Handles LstWONum.KeyDown
        If e.KeyCode = Keys.Delete Then
            LstWONum.Items.Remove(LstWONum.SelectedItem)
        End If
    End Sub

    Private Sub C1NWorkOrderNumber_DoubleClick(sender As Object, e As EventArgs) Handles C1NWorkOrderNumber.DoubleClick
        LookWorkOrderNumber()
    End Sub

    Private Sub C1NWorkOrderNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles C1NWorkOrderNumber.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookWorkOrderNumber()
        End If
    End Sub

    ''' <summary>
    ''' Runs only for a positive value. A work order found in WORDER.ORDERNUM is added unless the
    ''' list already holds it, and the field is reset to 0. An unknown number shows an error and is
    ''' also reset, and validation is never cancelled, so focus still moves on.
    ''' </summary>
    Private Sub C1NWorkOrderNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NWorkOrderNumber.Validating
        Dim nWoNum As Long = CLng(C1NWorkOrderNumber.Value)
        Dim I As Integer

        If nWoNum > 0 Then
            If DBFOpen.CheckIfRecordExistsInt64("WORDER", "ORDERNUM", nWoNum) = True Then
                For I = 0 To LstWONum.Items.Count - 1 Step 1
                    ' Late-bound comparison of the Long with the boxed list item; a match zeroes
                    ' nWoNum so the add below is skipped.
                    If nWoNum = LstWONum.Items(I) Then
                        nWoNum = 0
                        Exit For
                    End If
                Next

                If nWoNum > 0 Then
                    LstWONum.Items.Add(nWoNum)
                    C1NWorkOrderNumber.Value = 0
                End If
            Else
                MsgBox("Work Order Number NOT on file!", MsgBoxStyle.Critical, "Work Order Number Validation")
                C1NWorkOrderNumber.Value = 0
            End If
        End If

    End Sub

    Private Sub C1NInvoice_DoubleClick(sender As Object, e As EventArgs) Handles C1NInvoice.DoubleClick
        LookInvoiceNum()
    End Sub

    Private Sub C1NInvoice_KeyDown(sender As Object, e As KeyEventArgs) Handles C1NInvoice.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookInvoiceNum()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the work order check, looking the number up in INVOICE.INVOICE
    ''' and adding it to LstInvoice.
    ''' </summary>
    Private Sub C1NInvoice_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NInvoice.Validating
        Dim nInvNum As Long = CLng(C1NInvoice.Value)
        Dim I As Integer

        If nInvNum > 0 Then
            If DBFOpen.CheckIfRecordExistsInt64("INVOICE", "INVOICE", nInvNum) = True Then
                For I = 0 To LstInvoice.Items.Count - 1 Step 1
                    ' A duplicate zeroes nInvNum, which leaves the field's value in place instead
                    ' of resetting it to 0.
                    If nInvNum = LstInvoice.Items(I) Then
                        nInvNum = 0
                        Exit For
                    End If
                Next

                If nInvNum > 0 Then
                    LstInvoice.Items.Add(nInvNum)
                    C1NInvoice.Value = 0
                End If
            Else
                MsgBox("Invoice Number NOT on file!", MsgBoxStyle.Critical, "Invoice Number Validation")
                C1NInvoice.Value = 0
            End If
        End If

    End Sub

End Class
