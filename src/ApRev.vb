' Lets the user pick a vendor, lists that vendor's PAYCASH payments newest first, and reverses the
' highlighted one, or opens its detail or print form. The vendor box drives the flow: a lookup
' fills it, validation shows the name, and LoadData rebinds the grid. Reversing deletes each
' PAYDET row carrying the payment's PAYTRANS and takes its amount back off the linked PAYABLE
' invoice before deleting the PAYCASH row. The PAYCASH record is locked first and released on
' every path that has it.
Imports System.ComponentModel
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports C1.Win.C1TrueDBGrid
Public Class ApRev
    Private Sub LookVendor()
        ' The shared SysVar.iStrData is reset before the dialog opens and is only copied into the
        ' box when the dialog returns OK.
        DRALEVO.SysVar.iStrData = " "
        Dim LookVendor As New DRALEVO.LookVend(TxtSchVendor.Text.ToString)
        If LookVendor.ShowDialog = DialogResult.OK Then
            TxtSchVendor.Text = DRALEVO.SysVar.iStrData.ToString
        End If
        LookVendor.Dispose()
    End Sub
    Private Sub LoadData()
        Dim LoadOK As Boolean = True
        Dim Vendor As String = TxtSchVendor.Text.ToString.Trim.ToUpper

        Dim St As String = ""
        Dim DaTa As New DataSet
        Dim DaTaSet As VistaDBDataAdapter
        ' The code is brought to the 20-character form that FillInSpace produces so that it can be
        ' compared with the VENDOR column.
        Vendor = DRALEVO.SysFunc.FillInSpace(Vendor.ToString, 20)

        St = "SELECT * FROM PAYCASH WHERE VENDOR = @Vendor ORDER BY PAYTRANS DESC"
        ' After each error message the fill is tried again, and the loop leaves once it
        ' succeeds or the user chooses Cancel.
        Do While LoadOK = True
            Try
                ' A new adapter and command are built on each pass, so a retry starts from a fresh
                ' state.
                DaTaSet = New VistaDBDataAdapter
                DaTaSet.SelectCommand = New VistaDBCommand(St.ToString, DRALEVO.SysVar.TConn)
                DaTaSet.SelectCommand.Parameters.AddWithValue("@Vendor", Vendor.ToString)
                DaTaSet.Fill(DaTa, "PAYCASH")
                ' LoadOK is cleared only after a successful bind, which ends the loop.
                DbGPayCash.SetDataBinding(DaTa, "PAYCASH", True)
                LoadOK = False
                DaTaSet.Dispose()
            Catch Ex As Exception
                If MsgBox(Ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payable Payments Database Connection - SQL Error") = MsgBoxResult.Cancel Then LoadOK = False
            End Try
        Loop
    End Sub
    Private Sub ApRev_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub
    Private Sub ApRev_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub ApRev_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Reverse Payable Payments screen")
        ToolTip.SetToolTip(Me.BtnView, "Detail List of Payable Invoices Paid by Highlighted Payment")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Detail List of Payable Invoices Paid by Highlighted Payment")
        ToolTip.SetToolTip(Me.BtnReverse, "Reverse Highlighted Payable Payment - This will reverse payment on all Payable Invoices Paid by this Payment")
        ToolTip.SetToolTip(Me.TxtSchVendor, "Enter Vendor Code or Press F5 or Double click to browse vendor file. Vendor Payment to Reverse")
        TxtSchVendor.CharacterCasing = CharacterCasing.Upper
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReverse.Click
        ' A negative Bookmark means the grid has no current row, so there is nothing to act on.
        If DbGPayCash.Bookmark < 0 Then Exit Sub
        If MsgBox("Are you Sure you want to reverse the highlighted Payable payment?", MsgBoxStyle.YesNo, "Reverse Payable Payment For Vendor") = MsgBoxResult.Yes Then
            Dim Fd As IVistaDBTable = DBFOpen.OpenOneFile("PAYCASH")
            Dim Fd_Pay As IVistaDBTable = DBFOpen.OpenOneFile("PAYABLE")
            Dim Fd_Pyd As IVistaDBTable = DBFOpen.OpenOneFile("PAYDET")
            ' Grid column 6 is read as the payment's transaction number. Val yields 0 for text
            ' that is not numeric.
            Dim Sp As Long = Val(DbGPayCash(DbGPayCash.Bookmark, 6).ToString)

            ' If no PAYCASH row matches, control falls through to SkipAll, so the three tables are
            ' still closed.
            If Fd.Find("PAYTRANS:" & CStr(Sp), "PAYCASH_PAYTRANS", False, False) = True Then
                If DBFOpen.LockRecord(Fd, "Payable Payments Record") = False Then
                    MsgBox("Payable Payments File locked by Another User. CANNOT Reverse until lock released from the other users!", MsgBoxStyle.Critical, "Reverse Payable Payment")
                    GoTo SkipAll
                Else
                    ' The controls stay disabled while the detail rows are processed, so the
                    ' selection and vendor cannot change partway through.
                    Cursor.Current = Cursors.WaitCursor
                    BtnReverse.Enabled = False
                    BtnView.Enabled = False
                    DbGPayCash.Enabled = False
                    TxtSchVendor.Enabled = False

                    Dim TmpAmt As Double
                    Dim TmpPshp As Double
                    Dim TmpLoop As Boolean = True
                    Dim InvPayId As Long

                    ' Each matching PAYDET row is deleted once it has been handled, so the same
                    ' Find returns the next detail row. The loop ends when none remain.
                    Do While TmpLoop = True
                        If Fd_Pyd.Find("PAYTRANS:" & CStr(Sp), "PAYDET_PAYTRANS", False, False) = True Then
                            If DBFOpen.LockRecord(Fd_Pyd, "Payable Payment Detail Record") = True Then
                                InvPayId = DBFOpen.GetInt64Data(Fd_Pyd, "PayId")
                                TmpAmt = DBFOpen.GetDoubleData(Fd_Pyd, "Amount")
                                Fd_Pyd.Delete()
                                Fd_Pyd.Post()
                                ' The detail lock is released right after the delete is posted,
                                ' before the invoice is updated.
                                Fd_Pyd.Unlock(Fd_Pyd.CurrentRow.RowId)

                                If Fd_Pay.Find("PAYID:" & CStr(InvPayId), "PAYABLE_PAYID", False, False) = True Then
                                    ' The remaining paid amount is rounded to cents, and anything
                                    ' within ±0.1 counts as zero. For example, a paid amount of
                                    ' 100.00 minus a detail amount of 99.95 leaves 0.05, which
                                    ' becomes 0.
                                    TmpPshp = DBFOpen.GetDoubleData(Fd_Pay, "Amt_Paid") - TmpAmt
                                    TmpPshp = Math.Round(TmpPshp, 2)
                                    If TmpPshp >= -0.1 And TmpPshp <= 0.1 Then TmpPshp = 0
                                    ' If nothing stays paid, the invoice goes back to fully
                                    ' outstanding at its Total. Otherwise, with Total 500,
                                    ' Amt_Paid 300 and a detail of 100, Amt_Paid becomes 200 and
                                    ' OutSTand becomes 300. Both branches set the Status to DUE.
                                    If TmpPshp <= 0 Then
                                        Fd_Pay.PutDouble("OutSTand", DBFOpen.GetDoubleData(Fd_Pay, "Total"))
                                        Fd_Pay.PutString("Status", "DUE")
                                        Fd_Pay.PutDouble("Amt_Paid", 0)
                                    Else
                                        Fd_Pay.PutDouble("Amt_Paid", TmpPshp)
                                        TmpPshp = DBFOpen.GetDoubleData(Fd_Pay, "Total") - TmpPshp
                                        Fd_Pay.PutString("Status", "DUE")
                                        Fd_Pay.PutDouble("OutSTand", TmpPshp)
                                    End If
                                    ' PaidDate is cleared in both branches. If no invoice matches
                                    ' the detail's PayId, the detail row is still deleted.
                                    Fd_Pay.PutNull("PaidDate")
                                    Fd_Pay.Post()
                                    Fd_Pay.Unlock(Fd_Pay.CurrentRow.RowId)
                                End If
                            Else
                                ' The PAYCASH lock is released before the jump, because SkipAll
                                ' only closes the tables.
                                Fd.Unlock(Fd.CurrentRow.RowId)
                                Cursor.Current = Cursors.Default
                                MsgBox("Payable Payment Detail locked by Another User. CANNOT finish Reverse until lock released from the other users!", MsgBoxStyle.Critical, "Reverse Payable Payment")
                                BtnReverse.Enabled = True
                                BtnView.Enabled = True
                                DbGPayCash.Enabled = True
                                TxtSchVendor.Enabled = True
                                GoTo SkipAll
                            End If
                        Else
                            Exit Do
                        End If
                    Loop

                    ' The payment header is deleted only after the loop finds no more detail rows.
                    Fd.Delete()
                    Fd.Post()
                    Fd.Unlock(Fd.CurrentRow.RowId)
                    Cursor.Current = Cursors.Default
                    MsgBox("Payable Payment Reversed", MsgBoxStyle.OkOnly, "Reverse Highlighted Payable Payment")
                    BtnReverse.Enabled = True
                    BtnView.Enabled = True
                    DbGPayCash.Enabled = True
                    TxtSchVendor.Enabled = True
                    ' Reloading refreshes the grid so the reversed payment no longer appears.
                    LoadData()
                End If
            End If
' Every branch after the confirmation ends here, so each of the three opened tables is closed and
' disposed exactly once.
SkipAll:
            Fd.Close()
            Fd.Dispose()
            Fd_Pay.Close()
            Fd_Pay.Dispose()
            Fd_Pyd.Close()
            Fd_Pyd.Dispose()
        End If
    End Sub

    Private Sub BtnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView.Click
        If DbGPayCash.Bookmark < 0 Then Exit Sub
        ' The same column 6 transaction number is handed to the detail form.
        Dim iSpec As Long = Val(DbGPayCash(DbGPayCash.Bookmark, 6).ToString)
        Dim Frm As New ApVDet(iSpec)
        Frm.ShowDialog(Me)
        Frm.Dispose()
    End Sub

    Private Sub TxtSchVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtSchVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchVendor.KeyDown
        ' F5 opens the same vendor lookup as a double click.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    Private Sub TxtSchVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchVendor.Validating
        Dim Vendor As String = TxtSchVendor.Text.ToString.ToUpper.Trim
        Dim TmpStr As String = ""

        ' The name label is cleared first, so a stale name never stays next to a changed code.
        LblVendor.ResetText()
        If Vendor.ToString.Trim.Length > 0 Then
            Vendor = DRALEVO.SysFunc.FillInSpace(Vendor.ToString, 20)

            TmpStr = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", Vendor.ToString, "NAME", "").ToString.Trim
            If TmpStr.ToString.Trim.Length > 0 Then
                LblVendor.Text = TmpStr.ToString.Trim
            Else
                MsgBox("Vendor Code NOT on File.", MsgBoxStyle.Critical, "Vendor Code Validation")
                ' Clearing the box means the following LoadData reads an empty code and queries
                ' with that empty value instead.
                TxtSchVendor.Text = ""
            End If
            LoadData()
        Else
            ' For a blank code the grid is still reloaded before the message appears.
            LoadData()
            MsgBox("Blank Vendor Code.", MsgBoxStyle.Critical, "Vendor Code Validation")
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If DbGPayCash.Bookmark < 0 Then Exit Sub
        ' The same column 6 transaction number is handed to the print form.
        Dim iSpec As Long = Val(DbGPayCash(DbGPayCash.Bookmark, 6).ToString)
        Dim Frm As New PrApRec(iSpec)
        Frm.ShowDialog(Me)
        Frm.Dispose()
    End Sub

    Private Sub DbGPayCash_FormatText(ByVal sender As Object, ByVal e As FormatTextEventArgs) Handles DbGPayCash.FormatText
        ' Only column 7 is rewritten. It shows a 1-based row counter, so row index 0 displays "1".
        If e.ColIndex <> 7 Then Exit Sub
        e.Value = (e.Row + 1).ToString
    End Sub
End Class
