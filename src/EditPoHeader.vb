' Runs a modal form for adding, editing, notes-only editing or viewing one parts purchase order
' header. The constructor stores the PO number, the mode and an optional invoice and work order to
' link. Load opens the PO table, fills the type list, then LoadPORec fills the controls and
' enables them for the mode. Invoice and work order numbers are checked as they are entered and
' collected into two list boxes. Save writes the header row; a full save also rewrites this PO's
' POINVWO link rows from those lists, and an edit also updates PODET. Option Compare Text makes
' string tests such as cMode = "ADD" case-insensitive.
Option Compare Text
Public Class EditPoHeader
 ''' <summary>
 ''' Holds the PO being edited. It is replaced by the newly issued id when a PO is added. It goes
 ''' into every SQL WHERE clause, and CheckIUserPoNumExists uses it being above zero to tell an edit
 ''' from an add.
 ''' </summary>
 Private nPoNum As Long
 ''' <summary>
 ''' nInvoice and nWoNum are read only in ADD mode, where each one above zero is put into its list
 ''' box as a starting link.
 ''' </summary>
 Private ReadOnly nInvoice As Long
 Private ReadOnly nWoNum As Long
 ''' <summary>
 ''' Holds "ADD", "EDIT" or any other value; LoadPORec treats any other value as view-only.
 ''' </summary>
 Private cMode As String
 ''' <summary>
 ''' When set in EDIT mode, only the notes box is editable, and Save writes only the Notes field.
 ''' </summary>
 Private ReadOnly lNotes As Boolean
 ''' <summary>
 ''' Opened in Load and closed in FormClosing. Find positions its current row, which Save then
 ''' writes.
 ''' </summary>
 Private TPOHeaderTable As VistaDB.DDA.IVistaDBTable
 Public Sub New(ByVal nPo As Long, ByVal cM As String, ByVal nInv As Long, ByVal nWo As Long, ByVal lNote As Boolean)

  ' The InitializeComponent() call is required by the Windows Form Designer.
  InitializeComponent()

  ' Add any initialization after the InitializeComponent() call.
  nPoNum = nPo
  ' The mode is trimmed and uppercased, so " edit " becomes "EDIT".
  cMode = cM.ToString.Trim.ToUpper
  nInvoice = nInv
  nWoNum = nWo
  lNotes = lNote
 End Sub
 Private Sub LookVendor()
  ' Reset before the lookup opens, because the result is read back from this shared value only
  ' when the dialog returns OK.
  SysVar.iStrData = " "
  Dim Frm As New LookVend(TxtVendor.Text.ToString)
  If Frm.ShowDialog() = DialogResult.OK Then
   TxtVendor.Text = SysVar.iStrData.ToString
  End If
  Frm.Dispose()
 End Sub
 Private Sub LookWorkOrderNumber()
  SysVar.iStrData = " "
  Dim Frm As New LookWorkOrder(CType(C1NWorkOrderNumber.Value, Long))
  If Frm.ShowDialog() = DialogResult.OK Then
   ' Val turns the returned text into a number; a non-numeric string gives 0.
   C1NWorkOrderNumber.Value = Val(SysVar.iStrData.ToString)
  End If
  Frm.Dispose()
 End Sub
 Private Sub LookInvoiceNum()
  SysVar.iStrData = " "
  Dim Frm As New LookInv(CType(C1NInvoice.Value, Long), True)
  If Frm.ShowDialog() = DialogResult.OK Then
   C1NInvoice.Value = Val(SysVar.iStrData.ToString)
  End If
  Frm.Dispose()
 End Sub
 Private Sub LoadPORec()
  ' The invoice and work order entry boxes always start at zero, because accepted entries move
  ' into the list boxes instead.
  C1NInvoice.Value = 0
  C1NWorkOrderNumber.Value = 0
  LblPoNum.ResetText()
  LblVendor.ResetText()
  If cMode = "ADD" Then
   Me.Text = "Add New Parts Purchase Order Header Information"
   TxtVendor.Clear()
   C1DPODate.Value = Now.Date
   C1DDelDate.Value = Now.Date
   ' Index 0 is the blank row that LoadPOTypeList adds first, so a new PO starts with no type.
   C1CTypeCode.SelectedIndex = 0
   TxtNotes.Clear()
   TxtUserPoNum.Clear()
   LstInvoice.Items.Clear()
   LstWONum.Items.Clear()
   If nWoNum > 0 Then
    LstWONum.Items.Add(nWoNum)
   End If
   If nInvoice > 0 Then
    LstInvoice.Items.Add(nInvoice)
   End If
   TxtVendor.Focus()
  Else
   ' The key is built as, for example, "PONUM:1042" against the PO_PONUM index. If no row is
   ' found, the fields and lists stay unfilled, but the mode handling below still runs.
   If TPOHeaderTable.Find("PONUM:" & nPoNum, "PO_PONUM", False, False) Then
    TxtVendor.Text = GetStrData(TPOHeaderTable, "Vendor").ToString.Trim
    TxtUserPoNum.Text = GetStrData(TPOHeaderTable, "UserPoNum").ToString.Trim
    ' A null date clears the picker instead of showing its default value.
    If TPOHeaderTable.Get("PODate").IsNull = True Then
     C1DPODate.Clear()
    Else
     C1DPODate.Value = TPOHeaderTable.Get("PoDate").Value
    End If
    If TPOHeaderTable.Get("DelDate").IsNull = True Then
     C1DDelDate.Clear()
    Else
     C1DDelDate.Value = TPOHeaderTable.Get("DelDate").Value
    End If
    TxtNotes.Text = GetStrData(TPOHeaderTable, "Notes").ToString.Trim
    ' FindStringExact returns -1 when the stored code is not in the list, which leaves no row
    ' selected.
    C1CTypeCode.SelectedIndex = C1CTypeCode.FindStringExact(GetStrData(TPOHeaderTable, "TypeCode").ToString.Trim)
    LblPoNum.Text = GetInt64Data(TPOHeaderTable, "PoNum")
    Dim cVendorCode As String = GetStrData(TPOHeaderTable, "Vendor").ToString.Trim
    ' The code goes through FillInSpace with width 20 before the name lookup, the same as in
    ' TxtVendor_Validating.
    cVendorCode = FillInSpace(cVendorCode.ToString, 20)
    LblVendor.Text = ReturnNameOrDecription("VENDOR", "VENDOR", cVendorCode.ToString, "NAME", "").ToString.Trim
    ' LoadInvoiceWo adds to the lists without clearing them, so it depends on LoadPORec having
    ' just cleared them or on a fresh form.
    LoadInvoiceWo()
    Dim lComplete As Boolean = GetBooleanData(TPOHeaderTable, "Complete")
   End If
   ' EDIT without lNotes leaves every control enabled. EDIT with lNotes enables only the notes.
   ' Any other mode disables everything, hides Save and turns Cancel into a centred Exit button.
   If cMode = "EDIT" Then
    If lNotes = False Then
     Me.Text = "Edit (Modify) Parts Purchase Order Header Information"
     TxtVendor.Focus()
    Else
     TxtVendor.Enabled = False
     TxtUserPoNum.Enabled = False
     C1DPODate.Enabled = False
     C1DDelDate.Enabled = False
     C1CTypeCode.Enabled = False
     TxtNotes.Enabled = True
     C1NWorkOrderNumber.Enabled = False
     C1NInvoice.Enabled = False
     LstWONum.Enabled = False
     LstInvoice.Enabled = False
     TxtNotes.Focus()
    End If
   Else
    TxtVendor.Enabled = False
    TxtUserPoNum.Enabled = False
    C1DPODate.Enabled = False
    C1DDelDate.Enabled = False
    C1CTypeCode.Enabled = False
    TxtNotes.Enabled = False
    C1NWorkOrderNumber.Enabled = False
    C1NInvoice.Enabled = False
    LstWONum.Enabled = False
    LstInvoice.Enabled = False
    BtnSave.Visible = False
    ' Places Cancel near the horizontal middle of the form; for example, a width of 600 gives Left
    ' = 253.
    BtnCancel.Left = CInt((Me.Width / 2) - 47)
    BtnCancel.Text = "E&xit"
    ToolTip.SetToolTip(BtnCancel, "Close and Exit Parts Purchase Order Header Information Screen")
    Me.Text = "Parts Purchase Order Header Information"
   End If
  End If
 End Sub
 ''' <summary>
 ''' Reads every link row for this PO. Only positive INVOICE and WONUM values are listed, so a row
 ''' with both positive adds one entry to each list. If the user cancels after an error, the lists
 ''' are left as they were.
 ''' </summary>
 Private Sub LoadInvoiceWo()
  Dim lAgain As Boolean = True
  Dim TData As New DataSet
  ' nPoNum is joined in directly as a number, giving for example "SELECT * FROM POINVWO WHERE
  ' PONUM = 1042".
  Dim cSql As String = "SELECT * FROM POINVWO WHERE PONUM = " & nPoNum
  ' The query is repeated until it succeeds or the user cancels; each failure shows its message first.
  Do While lAgain
   Try
    Dim Adp As New VistaDB.Provider.VistaDBDataAdapter With {
        .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)
       }
    Adp.Fill(TData, "POINVWO")
    lAgain = False
    Adp.Dispose()
   Catch ex As Exception
    If MsgBox(ex.Message,
           vbCritical + vbRetryCancel,
           "P/O Linked Records Database Connection - SQL Error") = MsgBoxResult.Cancel Then
     TData.Dispose()
     Exit Sub
    End If
   End Try
  Loop
  Dim Y As Integer
  For Y = 0 To TData.Tables("POINVWO").Rows.Count - 1
   ' The field values are compared and added as Object through late binding, so the list items
   ' keep the database's value type.
   If TData.Tables("POINVWO").Rows(Y).Item("INVOICE") > 0 Then
    LstInvoice.Items.Add(TData.Tables("POINVWO").Rows(Y).Item("INVOICE"))
   End If
   If TData.Tables("POINVWO").Rows(Y).Item("WONUM") > 0 Then
    LstWONum.Items.Add(TData.Tables("POINVWO").Rows(Y).Item("WONUM"))
   End If
  Next Y
  TData.Dispose()
 End Sub
 ''' <summary>
 ''' Fills a two-column combo of type code and description. A row of spaces goes in first, so index
 ''' 0 means no type; then POTYPE rows follow in TYPECODE order.
 ''' </summary>
 Private Sub LoadPOTypeList()
  C1CTypeCode.AddItemTitles("TYPE;DESCRIPTION")
  C1CTypeCode.Splits(0).DisplayColumns(0).Width = 140
  C1CTypeCode.Splits(0).DisplayColumns(1).Width = 220
  C1CTypeCode.AddItem(Space(20) & ";" & Space(40))
  Dim lAgain As Boolean = True
  Dim TData As New DataSet
  Dim cSql As String = "SELECT * FROM POTYPE ORDER BY TYPECODE"
  ' Retries the query until it succeeds or the user cancels. On cancel, the combo holds only the
  ' titles and the blank row.
  Do While lAgain
   Try
    Dim Adp As New VistaDB.Provider.VistaDBDataAdapter With {
        .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)
       }
    Adp.Fill(TData, "POTYPE")
    lAgain = False
    Adp.Dispose()
   Catch ex As Exception
    If MsgBox(ex.Message,
           vbCritical + vbRetryCancel,
           "Purchase Order Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
     TData.Dispose()
     Exit Sub
    End If
   End Try
  Loop
  Dim Y As Integer
  For Y = 0 To TData.Tables("POTYPE").Rows.Count - 1
   C1CTypeCode.AddItem(
    TData.Tables("POTYPE").Rows(Y).Item("TYPECODE").ToString.Trim & ";" &
    TData.Tables("POTYPE").Rows(Y).Item("DESCRIPT").ToString.Trim)
  Next Y
  TData.Dispose()
 End Sub

#Region "Form Control"
 ''' <summary>
 ''' Runs on every close, including the closes started when Save or Cancel set DialogResult, so the
 ''' table opened in Load is always closed here.
 ''' </summary>
 Private Sub EditPoHeader_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
  nPoNum = Nothing
  cMode = Nothing
  TPOHeaderTable.Close()
  TPOHeaderTable.Dispose()
  System.GC.Collect()
 End Sub
 Private Sub EditPoHeader_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
  If e.KeyCode = Keys.Enter Then
   ' Makes Enter move focus like Tab. SuppressKeyPress keeps the Enter key from reaching the
   ' focused control.
   SendKeys.Send("{Tab}")
   e.SuppressKeyPress = True
   e.Handled = True
  End If
 End Sub
 Private Sub EditPoHeader_Load(sender As Object, e As EventArgs) Handles MyBase.Load
  ' The table must be open before LoadPORec calls Find, and the type list must be filled before
  ' LoadPORec sets SelectedIndex or calls FindStringExact.
  TPOHeaderTable = OpenOneFile("PO")
  LoadPOTypeList()
  ToolTip.SetToolTip(TxtVendor, "Enter Vendor (Part Supplier) this PO for. Press F5 or Double CLick to Browse")
  ToolTip.SetToolTip(TxtUserPoNum, "Enter In-house P.O Number")
  ToolTip.SetToolTip(C1CTypeCode, "Select PO (Purchase Order) Type from list")
  ToolTip.SetToolTip(TxtNotes, "Enter Notes / remarks")
  ToolTip.SetToolTip(C1NInvoice, "Enter A/R (Customer) Invoice this Purchase Order (P/O) is for. Press " &
                     "F5 or Double Click to select Invoice # from Invoice List ")
  ToolTip.SetToolTip(C1NWorkOrderNumber, "Enter Work Order this Purchase Order (P/O) is for. Press " &
                     "F5 or Double Click to select Work Order # from Work Order List ")
  ToolTip.SetToolTip(LstInvoice, "A/R (Customer) Invoice #'s applied to by this Purchase Order (P/O). " &
                     "Press Delete Key to Delete (Remove) Invoice Number from List")
  ToolTip.SetToolTip(LstWONum, "Work Order #'s applied to by this Purchase Order (P/O). " &
                     "Press Delete Key to Delete (Remove) Invoice Number from List")
  ToolTip.SetToolTip(BtnSave, "Save Part PO Record")
  ToolTip.SetToolTip(BtnCancel, "Cancel Changes or Additions")
  ' Uppercasing as the user types keeps the vendor and in-house PO codes in the same case as the
  ' values Save writes.
  TxtVendor.CharacterCasing = CharacterCasing.Upper
  TxtUserPoNum.CharacterCasing = CharacterCasing.Upper
  LoadPORec()
  Cursor.Current = Cursors.Default
 End Sub
 Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
  ' Clears the shared PO number so the caller sees that no PO was saved. Setting DialogResult also
  ' closes the modal form.
  SysVar.iPONum = Nothing
  DialogResult = DialogResult.No
 End Sub
 Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
  ' Both checks run before any record is inserted or locked, so a failed check leaves the table
  ' untouched.
  If TxtVendor.Text.ToString.Trim.Length = 0 Then
   MsgBox("Vendor Code missing.  Vendor Code required!",
          vbCritical + vbOKOnly,
          "Vendor Code Validation")
   Exit Sub
  End If
  If C1DPODate.ValueIsDbNull = True Then
   MsgBox("Purchase Order Date Required.",
          vbCritical + vbOKOnly,
          "Purchase Order Date Validation")
   Exit Sub
  End If
  If cMode = "ADD" Then
   ' ADD takes the next id from PO.PONUM, inserts a new row with that key and Complete = False,
   ' and adopts the id as nPoNum for the link-row SQL that follows.
   Dim nPoLast As Long = ReturnNextInt64Id("PO", "PONUM")
   TPOHeaderTable.Insert()
   TPOHeaderTable.PutInt64("PoNum", nPoLast)
   TPOHeaderTable.PutBoolean("Complete", False)
   nPoNum = nPoLast
  Else
   ' An edit finds the row again and locks it first; if either step fails, nothing is written.
   If TPOHeaderTable.Find("PONUM:" & nPoNum, "PO_PONUM", False, False) = False Then
    MsgBox("Parts PO Number Record Locked by another.  Cannot Save record.",
           vbCritical + vbOKOnly,
           "Save Changes to Parts Purchase Order Record")
    Exit Sub
   End If
   If LockRecord(TPOHeaderTable, "Purchase Order record") = False Then
    MsgBox("Parts Purchase Order Record Locked by another.  Cannot Save record.",
           vbCritical + vbOKOnly,
           "Save Changes to Parts Purchase Order Record")
    Exit Sub
   End If
  End If
  ' A full save writes every header field. A notes-only save writes only Notes onto the row that
  ' was found.
  If lNotes = False Then
   TPOHeaderTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
   TPOHeaderTable.PutString("UserPoNum", TxtUserPoNum.Text.ToString.Trim.ToUpper)
   TPOHeaderTable.PutString("TypeCode", C1CTypeCode.Text.ToString.Trim)
   TPOHeaderTable.PutString("Notes", TxtNotes.Text.ToString)
   TPOHeaderTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
   If C1DPODate.ValueIsDbNull = False Then
    TPOHeaderTable.PutDateTime("PODate", C1DPODate.Value)
   Else
    TPOHeaderTable.PutDateTime("PODate", Now.Date)
   End If
   ' A delivery date left empty is stored as today.
   If C1DDelDate.ValueIsDbNull = False Then
    TPOHeaderTable.PutDateTime("DelDate", C1DDelDate.Value)
   Else
    TPOHeaderTable.PutDateTime("DelDate", Now.Date)
   End If
   ' Post commits the row, then the lock taken for an edit is released by the current row's id.
   TPOHeaderTable.Post()
   TPOHeaderTable.Unlock(TPOHeaderTable.CurrentRow.RowId)
   SysVar.iPONum = nPoNum
   LblPoNum.Text = nPoNum
   ' PODET rows are updated only when not adding, so the detail lines of an existing PO follow the
   ' header's vendor and in-house number.
   If cMode <> "ADD" Then
    UpdatevendCode()
    UpdatePoDetUserPoNum()
   End If
   LblPoNum.Text = SysVar.iPONum
   ' Replaces this PO's link rows with the current contents of both list boxes.
   UpdateInvWoTable()
  Else
   TPOHeaderTable.PutString("Notes", TxtNotes.Text.ToString)
   TPOHeaderTable.Post()
   TPOHeaderTable.Unlock(TPOHeaderTable.CurrentRow.RowId)
  End If
  DialogResult = DialogResult.OK
 End Sub
 ''' <summary>
 ''' Sets USERPONUM on every PODET row of this PO in one UPDATE, with the text passed through
 ''' PrepareStr. An error is shown once with no retry, and the header has already been posted by
 ''' then.
 ''' </summary>
 Private Sub UpdatePoDetUserPoNum()
  Cursor.Current = Cursors.Hand
  Dim cSql As String = "UPDATE PODET SET USERPONUM = " &
                       PrepareStr(TxtUserPoNum.Text.ToString) &
                       " WHERE PONUM = " & nPoNum
  Try
   Dim Adp As New VistaDB.Provider.VistaDBDataAdapter With {
       .UpdateCommand = New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn)
      }
   Adp.UpdateCommand.ExecuteNonQuery()
   Adp.Dispose()
  Catch ex As Exception
   MsgBox(ex.Message,
          vbCritical + vbOKOnly,
          "P/O Database Connection - SQL Error")
  End Try
  Cursor.Current = Cursors.Default
 End Sub
 ''' <summary>
 ''' Copies the vendor code to every PODET row of this PO in the same way, with a single attempt.
 ''' </summary>
 Private Sub UpdatevendCode()
  Cursor.Current = Cursors.Hand
  Dim cSql As String = "UPDATE PODET SET VENDOR = " &
                       PrepareStr(TxtVendor.Text.ToString) &
                       " WHERE PONUM = " & nPoNum
  Try
   Dim Adp As New VistaDB.Provider.VistaDBDataAdapter With {
       .UpdateCommand = New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn)
      }
   Adp.UpdateCommand.ExecuteNonQuery()
   Adp.Dispose()
  Catch ex As Exception
   MsgBox(ex.Message,
          vbCritical + vbOKOnly,
          "Vendor Database Connection - SQL Error")
  End Try
  Cursor.Current = Cursors.Default
 End Sub
 ''' <summary>
 ''' Deletes this PO's link rows whose POTYPE equals the literals 'INV  ' or 'WO   ', then inserts
 ''' the list contents. If the user cancels on a delete error, no inserts run.
 ''' </summary>
 Private Sub UpdateInvWoTable()
  Dim lAgain As Boolean = True
  Dim cSql As String = "DELETE FROM POINVWO WHERE PONUM = " & nPoNum &
                       " AND (POTYPE = 'INV  ' OR POTYPE = 'WO   ')"
  Do While lAgain
   Try
    Dim Adp As New VistaDB.Provider.VistaDBDataAdapter With {
        .DeleteCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)
       }
    Adp.DeleteCommand.ExecuteNonQuery()
    lAgain = False
    Adp.Dispose()
   Catch ex As Exception
    If MsgBox(ex.Message,
           vbCritical + vbRetryCancel,
           "Purchase Order Header Database Connection - SQL Error") = MsgBoxResult.Cancel Then
     Exit Sub
    End If
   End Try
  Loop
  UpdateLstInvoiceToDB()
 End Sub
 ''' <summary>
 ''' Inserts invoices first, then work orders. Values of zero or less are skipped, and each Object
 ''' item is converted to Long implicitly.
 ''' </summary>
 Private Sub UpdateLstInvoiceToDB()
  Dim X As Integer
  Dim nInv, nWo As Long
  For X = 0 To LstInvoice.Items.Count - 1
   nInv = LstInvoice.Items(X)
   If nInv > 0 Then
    AddtoPOInvWo(nInv, "INVOICE")
   End If
  Next X
  For X = 0 To LstWONum.Items.Count - 1
   nWo = LstWONum.Items(X)
   If nWo > 0 Then
    AddtoPOInvWo(nWo, "WO")
   End If
  Next X
 End Sub
 ''' <summary>
 ''' Builds one POINVWO insert. An invoice row puts the id in INVOICE and 0 in WONUM, and a work
 ''' order row does the reverse; PAYABLEINVOICE gets two spaces. For example, PO 1042 with invoice
 ''' 77 gives VALUES (1042, PrepareStr("INV"), 77, 0, '  ').
 ''' </summary>
 Private Sub AddtoPOInvWo(ByVal nId As Long, ByVal cWhich As String)
  Dim lAgain As Boolean = True
  Dim cSql As String
  Dim cFields As String = "(PONUM, POTYPE, INVOICE, WONUM, PAYABLEINVOICE)"
  Dim cVals As String
  Dim [cType] As String
  ' Under Option Compare Text, any cWhich other than "invoice" in some casing is treated as a work
  ' order.
  If cWhich.ToString.Trim.ToUpper = "INVOICE" Then
   [cType] = "INV"
   cVals = "VALUES (" &
           nPoNum & ", " &
           PrepareStr([cType].ToString) & ", " &
           nId & ", " &
           "0, '  ')"
  Else
   [cType] = "WO"
   cVals = "VALUES (" &
           nPoNum & ", " &
           PrepareStr([cType].ToString) & ", " &
           "0, " &
           nId & ", '  ')"
  End If
  cSql = "INSERT INTO POINVWO " &
         cFields.ToString.Trim & " " &
         cVals.ToString
  ' Cancelling after an error drops only this row; the caller still goes on to the next list item.
  Do While lAgain
   Try
    Dim Adp As New VistaDB.Provider.VistaDBDataAdapter With {
        .InsertCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)
       }
    Adp.InsertCommand.ExecuteNonQuery()
    lAgain = False
    Adp.Dispose()
   Catch ex As Exception
    If MsgBox(ex.Message,
           vbCritical + vbRetryCancel,
           "Purchase Order - Invoice/Work Order Number Database Connection - SQL Error") = MsgBoxResult.Cancel Then
     Exit Sub
    End If
   End Try
  Loop
 End Sub
#End Region


 Private Sub LstInvoice_KeyDown(sender As Object, e As KeyEventArgs) Handles LstInvoice.KeyDown
  If e.KeyCode = Keys.Delete Then
   ' Removes only the list entry; the database changes when Save rewrites the link rows.
   LstInvoice.Items.Remove(LstInvoice.SelectedItem)
  End If
 End Sub
 Private Sub LstWONum_KeyDown(sender As Object, e As KeyEventArgs) Handles LstWONum.KeyDown
  If e.KeyCode = Keys.Delete Then
   LstWONum.Items.Remove(LstWONum.SelectedItem)
  End If
 End Sub
 Private Sub TxtVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtVendor.DoubleClick
  LookVendor()
 End Sub
 Private Sub TxtVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtVendor.KeyDown
  If e.KeyCode = Keys.F5 Then
   e.Handled = True
   LookVendor()
  End If
 End Sub
 ''' <summary>
 ''' Looks up the trimmed, uppercased code in VENDOR, shows its name, or clears the box if no name
 ''' comes back. An empty box skips the check, and Save then rejects it. e.Cancel is never set, so
 ''' focus always moves on.
 ''' </summary>
 Private Sub TxtVendor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
  Dim cVendorCode As String = TxtVendor.Text.ToString.Trim.ToUpper
  LblVendor.ResetText()
  If cVendorCode.ToString.Trim.Length > 0 Then
   cVendorCode = FillInSpace(cVendorCode.ToString, 20)
   cVendorCode = FillInSpace(cVendorCode.ToString, 20)
   Dim cVendor As String = ReturnNameOrDecription("VENDOR", "VENDOR", cVendorCode.ToString, "NAME", "").ToString.Trim
   If cVendor.ToString.Trim.Length > 0 Then
    LblVendor.Text = cVendor.ToString.Trim
   Else
    MsgBox("Vendor (Supplier) Code NOT on file!",
           vbCritical + vbOKOnly,
           "Vendor Code Validation")
    TxtVendor.Clear()
   End If
  End If
 End Sub
 Private Sub TxtUserPoNum_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtUserPoNum.Validating
  Dim cUserPoNum As String = TxtUserPoNum.Text.ToString.Trim.ToUpper
  If cUserPoNum.ToString.Length > 0 Then
   cUserPoNum = FillInSpace(cUserPoNum.ToString, 15)
   ' A duplicate clears the box and shows a message instead of keeping focus there.
   If CheckIUserPoNumExists(cUserPoNum.ToString) = True Then
    MsgBox("Duplicate In-House PO Number",
           vbCritical + vbOKOnly,
           "In-House P.O Number Validation")
    TxtUserPoNum.Text = ""
   End If
  End If
 End Sub
 ''' <summary>
 ''' When editing (nPoNum &gt; 0), a match counts only if it belongs to another PO. For example,
 ''' editing PO 1042 with matches only on 1042 gives False, and a match on 1050 gives True. When
 ''' adding, any match gives True. Cancelling after a query error returns False.
 ''' </summary>
 Private Function CheckIUserPoNumExists(ByVal cUserPoNum As String) As Boolean
  Dim lAgain As Boolean = True
  Dim TData As New DataSet
  Dim cSql As String
  Dim X As Integer
  Dim lFound As Boolean = False
  cUserPoNum = FillInSpace(cUserPoNum.ToString, 15)
  cSql = "SELECT PONUM, USERPONUM FROM PO WHERE USERPONUM = " & PrepareStr(cUserPoNum.ToString)
  Do While lAgain
   Try
    Dim Adp As New VistaDB.Provider.VistaDBDataAdapter With {
        .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)
       }
    Adp.Fill(TData, "PO")
    lAgain = False
    Adp.Dispose()
   Catch ex As Exception
    If MsgBox(ex.Message,
           vbCritical + vbRetryCancel,
           "Purchase Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
     TData.Dispose()
     Return False
    End If
   End Try
  Loop
  For X = 0 To TData.Tables("PO").Rows.Count - 1
   If nPoNum > 0 Then   'this is for user edit
    If Not nPoNum = TData.Tables("PO").Rows(X).Item("PONUM") Then
     lFound = True
    End If
   Else   'this is used for when user is ADDING new PO
    lFound = True
   End If
  Next X
  CheckIUserPoNumExists = lFound
  TData.Dispose()
 End Function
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
 ''' A positive number must exist in WORDER.ORDERNUM. If it is already in the list, nIntData becomes
 ''' 0, so it is not added and the box keeps the number. A new number is added and the box is reset
 ''' to 0 for the next entry. For example, with 500 listed, typing 500 again leaves it in the box.
 ''' </summary>
 Private Sub C1NWorkOrderNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NWorkOrderNumber.Validating
  Dim nIntData As Long = C1NWorkOrderNumber.Value
  If nIntData > 0 Then
   If CheckIfRecordExistsInt64("WORDER", "ORDERNUM", nIntData) = True Then
    Dim x As Integer
    For x = 0 To LstWONum.Items.Count - 1
     If nIntData = LstWONum.Items(x) Then
      nIntData = Nothing
      Exit For
     End If
    Next x
    If nIntData > 0 Then
     LstWONum.Items.Add(nIntData)
     C1NWorkOrderNumber.Value = 0
     Exit Sub
    End If
   Else
    MsgBox("Work Order Number NOT on file!",
           vbCritical + vbOKOnly,
           "Work Order Number Validation")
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
 ''' Works the same way against INVOICE.INVOICE: known, unlisted numbers move into LstInvoice,
 ''' duplicates stay in the box, and unknown numbers are rejected and reset to 0.
 ''' </summary>
 Private Sub C1NInvoice_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NInvoice.Validating
  Dim nIntData As Long = C1NInvoice.Value
  If nIntData > 0 Then
   If CheckIfRecordExistsInt64("INVOICE", "INVOICE", nIntData) = True Then
    Dim x As Integer
    For x = 0 To LstInvoice.Items.Count - 1
     If nIntData = LstInvoice.Items(x) Then
      nIntData = Nothing
      Exit For
     End If
    Next x
    If nIntData > 0 Then
     LstInvoice.Items.Add(nIntData)
     C1NInvoice.Value = 0
     Exit Sub
    End If
   Else
    MsgBox("Invoice Number NOT on file!",
           vbCritical + vbOKOnly,
           "Invoice Number Validation")
    C1NInvoice.Value = 0
   End If
  End If
 End Sub
End Class
