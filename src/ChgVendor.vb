' A Windows form that renames one vendor code to another everywhere it appears. The From code can
' be typed or picked from the LookVend browser (F5 or double-click), which hands its choice back
' through the shared SysVar.iStrData. The Validating handler shows the vendor's name and keeps
' focus on the From box while the code is unknown. The merge button checks that From exists and To
' does not, and asks for confirmation. ChangeVendor then asks again and runs every UPDATE in one
' transaction on SysVar.TConn, renaming the VENDOR record itself last.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.IO
Public Class ChgVendor

    ''' <summary>
    ''' SysVar.iStrData is reset to a single space before the dialog opens, so a value left by an
    ''' earlier lookup is never copied back. The current text is passed in as the dialog's starting
    ''' point. The box changes only when the dialog returns OK. Dispose is called explicitly because
    ''' a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub LookFromVendor()
        SysVar.iStrData = " "
        Dim dlg As New LookVend(TxtFromVendor.Text.ToString())
        If dlg.ShowDialog() = DialogResult.OK Then
            TxtFromVendor.Text = SysVar.iStrData.ToString()
        End If
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' The only closing work is forcing a garbage collection; nothing else is released here.
    ''' </summary>
    Private Sub ChgVendor_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        GC.Collect()
    End Sub

    Private Sub ChgVendor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Change Vendor Code")
        ToolTip.SetToolTip(BtnMerge, "Change FROM Vendor Code to Vendor Code")
        ToolTip.SetToolTip(TxtFromVendor, "Vendor Code to change From. Press F5 or Double Click to Browse Vendor File")
        ToolTip.SetToolTip(TxtToVendor, "Vendor Code to Change TO")

        ' Upper-casing happens as the user types. The Validating handler still calls ToUpper on
        ' the From text as well.
        TxtFromVendor.CharacterCasing = CharacterCasing.Upper
        TxtToVendor.CharacterCasing = CharacterCasing.Upper

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ChgVendor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is turned into a Tab so it moves to the next control. Suppressing the key stops
        ' the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally. The caller gets OK
        ' whether or not a change was made.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMerge.Click
        Dim iVendorFrom As String = TxtFromVendor.Text.ToString().Trim()
        Dim iVendorTO As String = TxtToVendor.Text.ToString().Trim()

        ' Both codes are tested after trimming and before FillInSpace is applied, so a code made
        ' only of spaces counts as blank. When either is blank, the Else branch reports which one.
        If iVendorFrom.ToString().Trim().Length > 0 And iVendorTO.ToString().Trim().Length > 0 Then
            ' Both codes go through SysFunc.FillInSpace with 20. This is the same form that every
            ' lookup and UPDATE in this class uses.
            iVendorFrom = SysFunc.FillInSpace(iVendorFrom.ToString(), 20)
            iVendorTO = SysFunc.FillInSpace(iVendorTO.ToString(), 20)
            ' The From code must already be on file in VENDOR before anything is renamed.
            If DBFOpen.CheckIfRecordExists("VENDOR", "VENDOR", "", "", iVendorFrom.ToString(), "", "") = False Then
                MsgBox("FROM Vendor Code NOT on File.", MsgBoxStyle.Critical, "Vendor Code Validation")
                Exit Sub
            End If

            ' An existing To code is rejected, so the rename never lands on a vendor that is
            ' already on file.
            If DBFOpen.CheckIfRecordExists("VENDOR", "VENDOR", "", "", iVendorTO.ToString(), "", "") = True Then
                MsgBox("To Vendor Code already on file. Please Enter a Unique Vendor Code that is not on file.", MsgBoxStyle.Critical, "Vendor Code Validation")
                Exit Sub
            End If
            ' This is the first of two confirmations; ChangeVendor asks "Are You Sure?" once more
            ' before doing any work.
            If MsgBox("Cannot Reverse this procedure. Change Vendor Code?", MsgBoxStyle.YesNo, "Change Vendor Code") = MsgBoxResult.Yes Then
                ChangeVendor()
            End If
        Else
            ' From is checked first, so if both boxes are blank only the From message appears.
            ' Example: From "ABC" and To "   " trims to lengths 3 and 0, which reaches this branch
            ' and reports "To Vendor Code Blank!".
            If iVendorFrom.ToString().Length = 0 Then
                MsgBox("From Vendor Code Blank!", MsgBoxStyle.Critical, "Change Vendor Code")
                Exit Sub
            End If
            If iVendorTO.ToString().Length = 0 Then
                MsgBox("To Vendor Code Blank!", MsgBoxStyle.Critical, "Change Vendor Code")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub TxtFromVendor_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFromVendor.DoubleClick
        LookFromVendor()
    End Sub
    Private Sub TxtFromVendor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFromVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookFromVendor()
        End If
    End Sub

    Private Sub TxtFromVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFromVendor.Validating
        Dim iVendor As String = TxtFromVendor.Text.ToString().ToUpper().Trim()
        ' The label is cleared first, so a name from an earlier lookup never stays beside an
        ' emptied or invalid code.
        LblFromVendor.ResetText()

        ' An empty box passes validation with no lookup, so focus can leave a blank From field.
        If iVendor.ToString().Trim().Length > 0 Then
            iVendor = SysFunc.FillInSpace(iVendor.ToString(), 20)
            Dim iVendorName As String = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", iVendor.ToString(), "NAME", "").ToString().Trim()
            ' A blank name result is treated as "not on file". A vendor whose stored NAME is blank
            ' would also be rejected here.
            If iVendorName.ToString().Trim().Length > 0 Then
                LblFromVendor.Text = iVendorName.ToString().Trim()
            Else
                MsgBox("From Vendor Code NOT on File.", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtFromVendor.Clear()
                ' Cancelling the event keeps focus in the From box until a known code is entered
                ' or the box is left empty.
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' The codes are read from the text boxes again rather than passed in, so they must be the same
    ''' values that BtnMerge_Click just validated.
    ''' </summary>
    Private Sub ChangeVendor()
        ' Answering No returns before any control is disabled or any transaction is started.
        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Change Vendor Code") = MsgBoxResult.No Then Exit Sub
        Dim iVendorFrom As String = TxtFromVendor.Text.ToString().Trim()
        Dim iVendorTO As String = TxtToVendor.Text.ToString().Trim()
        iVendorFrom = SysFunc.FillInSpace(iVendorFrom.ToString(), 20)
        iVendorTO = SysFunc.FillInSpace(iVendorTO.ToString(), 20)

        LblMsg.Visible = True
        LblMsg.Text = "Processing Vendor Code and all Linked Records...."
        ' Refresh paints the message immediately. The updates below run on the UI thread, so the
        ' form would not repaint until they finish.
        LblMsg.Refresh()
        Cursor.Current = Cursors.Hand

        ' The inputs and buttons stay disabled while the updates run, so the codes cannot be
        ' edited or the merge started twice. They are re-enabled below after either commit or
        ' rollback.
        BtnMerge.Enabled = False
        BtnExit.Enabled = False
        TxtFromVendor.Enabled = False
        TxtToVendor.Enabled = False

        'Inventory Database Open*****************************************************************************
        Dim vTrans As VistaDB.Provider.VistaDBTransaction = Nothing
        Try
            ' Every command below is bound to this one transaction, so the linked tables and the
            ' vendor record change together or not at all.
            vTrans = SysVar.TConn.BeginTransaction()
            Dim sqlSelected As New VistaDB.Provider.VistaDBDataAdapter
            ' The adapter is used only to hold each UpdateCommand, and a new command replaces it
            ' for each table. A table with no rows for the From code simply updates zero rows.
            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE INADJ SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PAYABLE SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PAYCASH SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PO SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PODET SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTRET SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTRDET SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE COREADJ SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE SUBLET SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE POSTINGS SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()

            sqlSelected.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE FEES SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected.UpdateCommand.Transaction = vTrans
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected.UpdateCommand.ExecuteNonQuery()


            Dim sqlSelected2 As New VistaDB.Provider.VistaDBDataAdapter
            ' The VENDOR master row is renamed only after all twelve linked tables, still inside
            ' the same transaction.
            sqlSelected2.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE VENDOR SET VENDOR = @VendorTo WHERE VENDOR = @VendorFrom", SysVar.TConn)
            sqlSelected2.UpdateCommand.Transaction = vTrans
            sqlSelected2.UpdateCommand.Parameters.AddWithValue("@VendorTo", iVendorTO.ToString())
            sqlSelected2.UpdateCommand.Parameters.AddWithValue("@VendorFrom", iVendorFrom.ToString())
            sqlSelected2.UpdateCommand.ExecuteNonQuery()
            sqlSelected2.Dispose()
            ' Commit is reached only if all thirteen UPDATE statements finish without throwing.
            vTrans.Commit()

            MsgBox("Vendor Code Change Complete", MsgBoxStyle.OkOnly, "Change Vendor Code")
        Catch ex As Exception
            ' vTrans is still Nothing if BeginTransaction itself failed. Errors from Rollback are
            ' swallowed so the original exception's message is the one shown.
            If vTrans IsNot Nothing Then
                Try
                    vTrans.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Vendor Database Connection - SQL Error")
        End Try

        ' This restore runs after both the success path and the error path, since the Catch does
        ' not exit the method.
        BtnMerge.Enabled = True
        BtnExit.Enabled = True
        TxtFromVendor.Enabled = True
        TxtToVendor.Enabled = True
        LblMsg.Visible = False
        GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub

End Class
