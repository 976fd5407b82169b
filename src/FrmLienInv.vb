' Lists one truck's lien or loan holder records in a grid, and lets the user link the current
' invoice to the highlighted holder or clear that link. The constructor stores the truck id,
' customer id and invoice number. Load builds the title line and calls OpenDatabases, which
' queries TROWN by truck id and binds the result to DbGTrOwn. Add and Edit open FrmTrOwn modally,
' with the controls disabled through BtnSet, and then requery. Link and Remove write the holder
' id, or 0, into the invoice's LEINID through UpdateInvoiceLein, and every write action first
' needs ScrAccess with "W" on customer maintenance.
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
Imports System.Data.Common

Public Class FrmLienInv
    Private nTruckId As Long
    ''' <summary>
    ''' Being ReadOnly, the invoice number is fixed when the form is built, and every update and
    ''' prompt uses it.
    ''' </summary>
    Private ReadOnly nInvoice As Long
    Private cCustId As String

    Public Sub New(ByVal nT As Long, ByVal cCust As String, ByVal nIn As Long)
        InitializeComponent()
        nTruckId = nT
        cCustId = cCust.ToString.Trim
        nInvoice = nIn
    End Sub
    'Opens up Databases for 
    Private Sub OpenDatabases()
        Dim lGood As Boolean = True
        ' This list fixes the DataSet column order, so TROWNID is column 1 and AMOUNT is column 8.
        Dim cColumns As String = "TRUCKID, TROWNID, COMPANY, ADDR1, CITY, PHONE, FROMDATE, TODATE, AMOUNT"

        ' Runs the query once and leaves the loop after the fill succeeds or after an error
        ' message.
        While lGood
            Try
                Dim obDa As New VistaDBDataAdapter
                obDa.SelectCommand = New VistaDBCommand("SELECT " + cColumns.ToString + " FROM TROWN WHERE TRUCKID = @TRUCKID ORDER BY COMPANY", SysVar.TConn)
                obDa.SelectCommand.Parameters.AddWithValue("@TRUCKID", nTruckId)

                Dim obDs As New DataSet
                obDa.Fill(obDs, "TROWN")
                ' Each call binds a fresh DataSet and replaces the grid contents, so calling it
                ' after a dialog shows any rows that dialog added or changed.
                Me.DbGTrOwn.SetDataBinding(obDs, "TROWN", True)
                lGood = False
                obDa.Dispose()
            Catch excE As Exception
                MsgBox(excE.Message + " " + excE.StackTrace, MsgBoxStyle.Critical, "Vehicle Owners Lein Holders Database Connection - SQL Error")
                lGood = False
            End Try
        End While
    End Sub
    ''' <summary>
    ''' One flag enables or disables the grid and every action button except Exit together, which
    ''' blocks the screen while FrmTrOwn is open.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnRem.Enabled = lSet
        DbGTrOwn.Enabled = lSet
        BtnLinkLein.Enabled = lSet
    End Sub
    Private Sub FrmLienInv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        nTruckId = Nothing
        cCustId = Nothing
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Enter becomes Tab so Return moves focus on, and suppressing the key press keeps the Enter
    ''' from also reaching the focused control.
    ''' </summary>
    Private Sub FrmLienInv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    'Runs when form loads, it setups up information
    Private Sub FrmLienInv_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnRem, "Remove Lien Holder from Invoice.")
        ToolTip.SetToolTip(BtnAdd, "Add Vehicle Lien holder or Loan Holders Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Vehicle Lien holder or Loan Holders Record")
        ToolTip.SetToolTip(BtnLinkLein, "Link Invoice to Lien Holder Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Vehicle Lien holder or Loan Holders Screen")

        BtnSet(True)
        cCustId = cCustId.ToString.Trim.ToUpper
        ' The uppercased id goes through FillInSpace with a width of 20 before it is used as the
        ' CUST_ID lookup key, and the title trims it again for display.
        cCustId = FillInSpace(cCustId.ToString, 20)

        Dim cTitle = cCustId.ToString.Trim + "   -  " + ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString, "COMPANY", "").ToString.Trim
        cTitle += "  UNIT & PLATE #: " + ReturnNameOrDecription("TRUCK", "TRUCKID", CStr(nTruckId), "UNITNO", "PLATENO").ToString.Trim + "    INVOICE #: " + nInvoice.ToString
        LblCustomer.Text = cTitle.ToString.Trim

        OpenDatabases()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAdd.Click
        ' Nothing happens unless ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") passes; an empty grid can still add its first
        ' record.
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            Dim ofrm As New FrmTrOwn(nTruckId, cCustId.ToString) 'Calls Up the FrmTrOwn to Add Information
            BtnSet(False)
            ofrm.ShowDialog(Me)
            BtnSet(True)
            ofrm.Dispose()
            OpenDatabases()
        End If
    End Sub
    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEdit.Click
        ' Bookmark >= 0 needs a highlighted row, so Edit does nothing on an empty grid, unlike
        ' Add.
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") AndAlso Me.DbGTrOwn.Bookmark >= 0 Then
            Dim ofrm As New FrmTrOwn(nTruckId, cCustId.ToString)   'Calls Up the FrmTrOwn to Edit information
            BtnSet(False)
            ofrm.ShowDialog(Me)
            BtnSet(True)
            ofrm.Dispose()
            OpenDatabases()
        End If
    End Sub
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnLinkLein_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnLinkLein.Click
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") AndAlso Me.DbGTrOwn.Bookmark >= 0 Then
            If MsgBox("Add Invoice #: " + nInvoice.ToString + " to Lien Holder Line Highlighted?", MsgBoxStyle.YesNo, "Add Invoice to Lien Holder") = MsgBoxResult.Yes Then
                ' Val reads the leading number from column 1's text, so "17" gives 17, while blank
                ' or non-numeric text gives 0, the same value Remove writes.
                Dim nLeinId As Long = CLng(Val(DbGTrOwn(DbGTrOwn.Bookmark, 1).ToString))
                UpdateInvoiceLein(nLeinId)
                MsgBox("Invoice Added to Lien Holder Selected", MsgBoxStyle.Information, "Add Invoice To Lien Holder")
            End If
        End If
    End Sub
    Private Sub BtnRem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRem.Click
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") AndAlso Me.DbGTrOwn.Bookmark >= 0 Then
            If MsgBox("Remove Invoice #: " + nInvoice.ToString + " to Lien Holder Line Highlighted?", MsgBoxStyle.YesNo, "Remove Invoice to Lien Holder") = MsgBoxResult.Yes Then

                Dim nLeinId As Long = CLng(Val(DbGTrOwn(DbGTrOwn.Bookmark, 1).ToString))
                ' Writing 0 to LEINID clears the link. The highlighted row only has to exist, and
                ' its id is not stored.
                UpdateInvoiceLein(0)
                MsgBox("Invoice Removed from Lien Holder list", vbInformation, "Remove Invoice from Lien Holder List")
            End If
        End If
    End Sub
    'Sets the Lien Holder of the Invoice
    Private Sub UpdateInvoiceLein(ByVal nId As Long)
        Cursor.Current = Cursors.Hand

        Try
            ' The adapter only holds the command, and ExecuteNonQuery runs the UPDATE directly on
            ' every INVOICE row with this number.
            Dim obdA As New VistaDBDataAdapter With {.UpdateCommand = New VistaDBCommand("UPDATE INVOICE SET LEINID = @LEINID WHERE INVOICE = @INVOICE", SysVar.TConn)}
            obdA.UpdateCommand.Parameters.AddWithValue("@LEINID", nId)
            obdA.UpdateCommand.Parameters.AddWithValue("@INVOICE", nInvoice)
            obdA.UpdateCommand.ExecuteNonQuery()
            obdA.Dispose()
        Catch ExcE As Exception
            MsgBox(ExcE.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try
        ' Because it sits after the Try block, the cursor is restored both after success and after
        ' the error message.
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub DbGTrOwn_FormatText(ByVal sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTrOwn.FormatText
        ' For column index 8 the shown text becomes the 1-based row number, so the first row shows
        ' "1" and the fourth shows "4". The bound value is not changed.
        If e.ColIndex = 8 Then
            e.Value = (e.Row + 1).ToString
        End If
    End Sub
End Class
