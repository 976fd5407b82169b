' Menu and toolbar click handlers on the main form that open report, global-change, parts and
' system screens. Most handlers follow one pattern: they call ScrAccess with a permission group
' and an access string and leave at once on False, then show a wait cursor, open the target form
' modally with ShowDialog(Me), dispose it and restore the default cursor. The File handlers
' differ. They close TConn and the main data file, let the user pick, create or back up data, and
' then reopen it. When the data path or file name has changed, the user must pass a password form
' before the license check, defaults and pop-up check run. Option Compare Text makes the string
' comparisons and the Select Case in this file case-insensitive.
Option Compare Text

Imports C1.Win.C1Report
Imports System.Drawing.Printing
Imports System.IO


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Region " Menu "

#Region " Reports "
#Region " Invoice "

    ''' <summary>
    ''' ScrAccess runs before the cursor changes, so a refused user never sees the wait cursor.
    ''' ShowDialog blocks until the report form closes, which is why Dispose and the cursor reset
    ''' can follow directly. This report and the other report handlers here use the REPORTS_ACCESS
    ''' group with the "WV" access string.
    ''' </summary>
    Private Sub MnuReportsSalesRanking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsSalesRanking.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrTopSales
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same gate, modal show, dispose and cursor-restore sequence as the sales ranking
    ''' handler.
    ''' </summary>
    Private Sub MnuReportsCashCustomerSalesOutstanding_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsCashCustomerSalesOutstanding.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrCashCust
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default

    End Sub
#End Region

#Region " Global Change Code"

    ''' <summary>
    ''' The global change screens use INVOICE_SUPERVISOR with "W" alone, not the "WV" string that
    ''' the report menus pass, so the check for these bulk edits differs from the check for
    ''' read-only reports.
    ''' </summary>
    Private Sub MnuGlobalChangeCustCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGlobalChangeCustCode.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New CustChg
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same supervisor gate as the customer code change; the part number change form runs modally
    ''' and is disposed once it closes.
    ''' </summary>
    Private Sub MnuGlobalChangePartsCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGlobalChangePartsCode.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New ChgPartNo
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same supervisor gate and modal pattern, opening the labour code change form.
    ''' </summary>
    Private Sub MnuGlobalChangeLabourCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGlobalChangeLabourCode.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New ChgLabNo
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same supervisor gate and modal pattern, opening the vendor change form.
    ''' </summary>
    Private Sub MnuGlobalChangeVendor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGlobalChangeVendor.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New ChgVendor
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same supervisor gate and modal pattern, opening the employee code change form.
    ''' </summary>
    Private Sub MnuGlobalChangeEmployeeCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGlobalChangeEmployeeCode.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New ChgEmp
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region " Others Reports"

    ''' <summary>
    ''' Reports permission with "WV", like the other report menus, even though it sits in its own
    ''' region.
    ''' </summary>
    Private Sub MnuReportsMVExpiry_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsMVExpiry.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrMvDec
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Merging parts is grouped with the global changes and uses the same INVOICE_SUPERVISOR "W"
    ''' gate, not the reports permission that its region neighbour uses.
    ''' </summary>
    Private Sub MnuGlobalChangeMergePart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGlobalChangeMergePart.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New MergePart
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region " Payable "

    ''' <summary>
    ''' The payables reports reuse REPORTS_ACCESS "WV", so any user who can run invoice reports can
    ''' also run these.
    ''' </summary>
    Private Sub MnuPayablesReportsOutstandingList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPayablesReportsOutstandingList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrPayAge
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same reports gate and modal lifecycle, for the payables list form.
    ''' </summary>
    Private Sub MnuPayablesReportListbyInvDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPayablesReportListbyInvDate.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrPayList
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same reports gate and modal lifecycle, for the payables listing by account type.
    ''' </summary>
    Private Sub MnuPayablesReportsListbyAcctype_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPayablesReportsListbyAcctype.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrPayPAT
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same reports gate and modal lifecycle, for the paid payables form.
    ''' </summary>
    Private Sub MnuPayablesReportsPaidList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPayablesReportsPaidList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrPayDet
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region " Statement"

    ''' <summary>
    ''' The statements form is gated by REPORTS_ACCESS like the other report menus.
    ''' </summary>
    Private Sub MnuReportsStatements_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsStatements.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrState
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region " Table Lists"
    ''' <summary>
    ''' The table list reports are gated by REPORTS_ACCESS and not by any table maintenance
    ''' permission.
    ''' </summary>
    Private Sub MnuReportsTableCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsTableCustomer.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrCustList
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same reports gate and modal lifecycle, for the labour list.
    ''' </summary>
    Private Sub MnuReportsTableLabour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsTableLabour.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrLabList
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same reports gate and modal lifecycle, for the vendor list.
    ''' </summary>
    Private Sub MnuReportsTableVendor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsTableVendor.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrVendList
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region " Parts "
    ''' <summary>
    ''' Forwards sender and e unchanged to MnuTablesCustomer_Click, so this menu item and the Tables
    ''' customer entry behave the same way.
    ''' </summary>
    Private Sub MnuCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCustomer.Click
        MnuTablesCustomer_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The parts reports are gated by PARTS_MAINTENANCE "WV" rather than REPORTS_ACCESS, so a user
    ''' needs parts rights to print them.
    ''' </summary>
    Private Sub MnuReportsPartsInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsPartsInventory.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrParts
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same parts gate and modal lifecycle, for the purchases-by-vendor report.
    ''' </summary>
    Private Sub MnuReportsPartsPurchasebyVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsPartsPurchasebyVendor.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrPartVend
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same parts gate and modal lifecycle, for the parts transaction report.
    ''' </summary>
    Private Sub MnuReportsPartsTransaction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsPartsTransaction.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrPartTrans
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same parts gate and modal lifecycle, for the reorder list.
    ''' </summary>
    Private Sub MnuReportsPartsReorderList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsPartsReorderList.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrReOrder
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region " Misc "
    ''' <summary>
    ''' Has no ScrAccess call, so the license form opens for any user.
    ''' </summary>
    Private Sub MnuSystemLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemLicense.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New LicKey
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opened modeless with Show and not disposed here, so the form manages its own lifetime. The
    ''' cursor resets as soon as the form appears, and no permission check applies.
    ''' </summary>
    Private Sub MnuReportsMiscLetterHead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsMiscLetterHead.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrLetterH
        frmShow.Show()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Needs the supervisor permission, then opens DataInteg modeless with the constructor argument
    ''' False. Because nothing waits for it to close, the main form stays usable while it is open.
    ''' </summary>
    Private Sub MnuSystemDataIntegrity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemDataIntegrity.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New DataInteg(False)
        frmShow.Show()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Supervisor-gated and modal, so the main form is blocked until the WO default form closes.
    ''' </summary>
    Private Sub MnuSystemWODefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemWODefault.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        'This option is to add and delete the default WO.00 to all select tables
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New WODefault
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region " File "
    ''' <summary>
    ''' Takes uppercase snapshots of the current data path and file name before anything is closed,
    ''' so they can be compared with the values LoadDataBaseDef leaves in iDataFilePath and
    ''' iDataFileName.
    ''' </summary>
    Private Sub MnuFileOpenExisting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFileOpenExisting.Click
        Dim s, k As String
        Dim lCheckPass As Boolean = False
        s = iDataFilePath.ToString.Trim.ToUpper
        k = iDataFileName.ToString.Trim.ToUpper
        ' The connection and the data file must both be closed before the database definition is
        ' reloaded. Every branch below either reopens the file or ends the program.
        TConn.Close()
        CloseVDBFile()
        Cursor.Current = Cursors.WaitCursor

        ' If loading the definition fails, lCloseFiles is cleared and End stops the whole
        ' application at once, so the following Exit Sub never runs.
        If Not LoadDataBaseDef() Then
            lCloseFiles = False
            End
            Exit Sub
        End If
        ' A change in either path or name counts as a switch of data set. For example, path
        ' C:\DATA with name SHOP1 before and SHOP2 after differs in name, so the password route
        ' runs. Identical values only reopen the file.
        If s.ToString.Trim.ToUpper <> iDataFilePath.ToString.Trim.ToUpper Or k.ToString.Trim <> iDataFileName.ToString.Trim.ToUpper Then
            ' If the new file cannot be opened, the main form is closed and disposed, which leaves
            ' the application without a usable main window.
            If Not OpenMainVDBFile() Then
                Close()
                MyBase.Dispose()
                Exit Sub
            End If
            Dim frmSet As New FrmPass
            ' Answering No on the password form ends the application. Any other result reloads the
            ' license and defaults and marks that the pop-up check is still due.
            If frmSet.ShowDialog(Me) = DialogResult.No Then
                End
            Else
                CheckLicense()
                LoadDefaults()
                lCheckPass = True
            End If
            frmSet.Dispose()
        Else
            ' Same data set as before, so the file is reopened without asking for a password or
            ' reloading the license or defaults.
            If Not OpenMainVDBFile() Then
                Close()
                MyBase.Dispose()
                Exit Sub
            End If
        End If
        ' The title and status bar are rebuilt from the globals that the reload may have changed,
        ' so they show the client, user and file now in use.
        Text = "Truck Repair Shop Invoicing System   " & iClientName.ToString.Trim & "     " & iUserName.ToString & "    " & iDataFileName.ToString.Trim
        StatBarPan2.Text = (iUserName.ToString)
        Cursor.Current = Cursors.Default
        ' ChkPopUp runs only after a successful password entry for a changed data set, and only
        ' after the cursor and title are restored.
        If lCheckPass Then
            ChkPopUp()
        End If

    End Sub

    ''' <summary>
    ''' Snapshots the path and name, then closes the connection and data file before the new-set
    ''' dialog opens. Every outcome below must reopen a file or end the program.
    ''' </summary>
    Private Sub MnuFileCreateNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFileCreateNew.Click
        Dim s, k As String
        Dim lCheckPass As Boolean = False
        s = iDataFilePath.ToString.Trim.ToUpper
        k = iDataFileName.ToString.Trim.ToUpper
        TConn.Close()
        DBFOpen.CloseVDBFile()
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New NewSet
        If frmShow.ShowDialog(Me) = DialogResult.OK Then
            ' The path used for the comparison is the result of GetDataPath applied to the old
            ' path, not the raw snapshot. The name comparison still uses the snapshot taken before
            ' the dialog.
            s = GetDataPath(s.ToString)
            ' As in the open handler, a different path or name means a new data set, and the user
            ' must pass the password form before the license and defaults are reloaded.
            If s.ToString.Trim.ToUpper <> iDataFilePath.ToString.Trim.ToUpper Or k.ToString.Trim.ToUpper <> iDataFileName.ToString.Trim.ToUpper Then
                If Not OpenMainVDBFile() Then
                    Me.Close()
                    MyBase.Dispose()
                    Exit Sub
                End If
                Dim frmSet2 As New FrmPass
                ' Choosing No on the password form ends the application. Otherwise the license and
                ' defaults are reloaded and the later pop-up check is armed.
                If frmSet2.ShowDialog(Me) = DialogResult.No Then
                    End
                Else
                    CheckLicense()
                    LoadDefaults()
                    lCheckPass = True
                End If
                frmSet2.Dispose()
            Else
                ' The data set is unchanged, so the file is only reopened. A failure closes and
                ' disposes the main form.
                If Not OpenMainVDBFile() Then
                    Close()
                    MyBase.Dispose()
                    Exit Sub
                End If
            End If
            Text = "Truck Repair Shop Invoicing System   " & iClientName.ToString.Trim & "     " & iUserName.ToString & "    " & iDataFileName.ToString.Trim
            StatBarPan2.Text = (iUserName.ToString)
            Cursor.Current = Cursors.Default
        Else
            If Not OpenMainVDBFile() Then
                Close()
                MyBase.Dispose()
                Exit Sub
            End If
        End If
        ' The NewSet form is disposed only on paths that reach this line. The early exits and End
        ' leave without disposing it here.
        frmShow.Dispose()
        ' The pop-up check runs only when the password form was passed for a changed data set.
        If lCheckPass Then
            ChkPopUp()
        End If
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' The payables due list sits outside the regions but uses the same REPORTS_ACCESS "WV" gate
    ''' and modal lifecycle as the other payables reports.
    ''' </summary>
    Private Sub MnuPayablesReportsOutDueList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPayablesReportsOutDueList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrPayDue
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Merging customers needs the supervisor "W" permission, like the other global changes.
    ''' </summary>
    Private Sub MnuGlobalChangeMergeCust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGlobalChangeMergeCust.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New MergeCust
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' No permission check applies, so any user can open the fax cover form, which is shown modally
    ''' and then disposed.
    ''' </summary>
    Private Sub MnuReportsMiscFaxCover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsMiscFaxCover.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrFaxCover
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Forwards to the Tables parts inventory handler so both menu items share one entry point.
    ''' </summary>
    Private Sub MnuPartsInventory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPartsInventory.Click
        MnuTablesPartsInventory_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The system setting POTOPAYABLE selects which screen opens. When True, InPartPay opens with
    ''' two empty strings. Otherwise InAdj opens with a single space, zero and two True flags. Only
    ''' one of the two forms is built on each click.
    ''' </summary>
    Private Sub MnuPartsReceiveInAdj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPartsReceiveInAdj.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        If ReturnSysValueBoolean("POTOPAYABLE") Then
            Dim frmShow As New InPartPay("", "")
            frmShow.ShowDialog(Me)
            frmShow.Dispose()
        Else
            Dim frmAdj As New InAdj(" ", 0, True, True)
            frmAdj.ShowDialog(Me)
            frmAdj.Dispose()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the purchase order header form with both constructor arguments set to zero, after the
    ''' parts permission check.
    ''' </summary>
    Private Sub MnuPartsPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPartsPO.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New POHeader(0, 0)
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The PO list report is gated by PARTS_MAINTENANCE, like the other parts reports.
    ''' </summary>
    Private Sub MnuReportsPartsPOList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsPartsPOList.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrPOList
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deleting saved layouts cannot be undone, so the handler first asks for a Yes answer, and any
    ''' other answer leaves all layouts untouched.
    ''' </summary>
    Private Sub MnuSystemGridLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemGridLayout.Click
        If MsgBox("Reset all Grid Layout to Default Settings?", MsgBoxStyle.YesNo, "Reset Grid Layout") <> MsgBoxResult.Yes Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        ' The value FillInSpace returns for width 10 is written back into the shared iUserId, so
        ' later code sees the adjusted id. The same value is the key that the delete below
        ' matches.
        iUserId = FillInSpace(iUserId.ToString, 10)
        ' Removes every GRLAYOUT row whose USERID equals this user's id, which resets all grids
        ' for this user at once. Other users' rows are not touched.
        DeleteStringRecordFromTable("GRLAYOUT", "USERID", "", "", iUserId.ToString, "", "")
        Cursor.Current = Cursors.Default
        MsgBox("All Grid Reset to default settings", MsgBoxStyle.Information, "Reset Grid Layouts")
    End Sub

    ''' <summary>
    ''' The backup needs the connection and data file closed first and reopens the main file once
    ''' the Backup form closes. If reopening fails, the main form is closed and disposed.
    ''' </summary>
    Private Sub MnuFileBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFileBackup.Click
        'How to work 1. close everything 2. run backup program
        TConn.Close()
        CloseVDBFile()

        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New Backup
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        If Not OpenMainVDBFile() Then
            Close()
            MyBase.Dispose()
            Exit Sub
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by the clicked item's trimmed, uppercased name to the matching
    ''' menu handler, passing the same sender and event args. A name that matches no Case does
    ''' nothing.
    ''' </summary>
    Private Sub TSMenu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TSMenu.ItemClicked
        Dim nam As String = e.ClickedItem.Name.ToString.Trim.ToUpper
        Select Case nam
            Case "TSMENUAPPOINTMENT"
                MnuSystemScheduler_Click(sender, e)
            Case "TSMENUWORKORDER"
                MnuWorkOrderHeader_Click(sender, e)
            Case "TSMENUINVOICE"
                MnuInvoicing_Click(sender, e)
            Case "TSMENURECEIPTS"
                MnuReceiptsApplyPayments_Click(sender, e)
            Case "TSMENUCUSTOMER"
                MnuTablesCustomer_Click(sender, e)
            Case "TSMENULABOUR"
                MnuTablesLabourRates_Click(sender, e)
            Case "TSMENUPARTS"
                MnuTablesPartsInventory_Click(sender, e)
            Case "TSMENUESTIMATES"
                MnuEstimates_Click(sender, e)
            Case "TSMENUPAYABLES"
                MnuPayablesInvoices_Click(sender, e)
            Case "TSMENUCUSTBALANCE"
                MnuReceiptsOutstandingList_Click(sender, e)
            Case "TSMENUEXIT"
                MnuFileExit_Click(sender, e)
        End Select

    End Sub

    ''' <summary>
    ''' The returns screen opens modeless and is not disposed here. The cursor resets right after it
    ''' appears.
    ''' </summary>
    Private Sub MnuPartsReturnsCore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPartsReturnsCore.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmService As New FrmRetPart
        frmService.Show()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The sales and tax reports are gated by INVOICE_MAINTENANCE "WV", not by REPORTS_ACCESS, so
    ''' they follow invoice rights.
    ''' </summary>
    Private Sub MnuReportsSalesSummaryTaxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsSalesSummaryTaxes.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrTaxSub
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same invoice-maintenance gate and modal lifecycle, for the sales report.
    ''' </summary>
    Private Sub MnuReportsSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsSales.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrSales
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same invoice-maintenance gate and modal lifecycle, for the detailed tax report.
    ''' </summary>
    Private Sub MnuReportsInvoiceSalesDetailTaxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsInvoiceSalesDetailTaxes.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrTaxDet
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same invoice-maintenance gate and modal lifecycle, for the sublet jobs report.
    ''' </summary>
    Private Sub MnuReportsSubLetJobs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsSubLetJobs.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrSubJobs
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The cost and profit report is also gated by INVOICE_MAINTENANCE and uses the same modal
    ''' lifecycle.
    ''' </summary>
    Private Sub MnuReportsInvoiceCostProfit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsInvoiceCostProfit.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrInvProfit
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The core list report is gated by PARTS_MAINTENANCE and follows the modal pattern.
    ''' </summary>
    Private Sub MnuReportsPartsCoreList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsPartsCoreList.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrCoreList
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unlike the other core reports, this one opens modeless with Show, so the main form stays
    ''' usable and the report is not disposed here.
    ''' </summary>
    Private Sub MnuReportsPartsCoreTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsPartsCoreTrans.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrCoreTrans
        frmShow.Show()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The due-date invoice list uses REPORTS_ACCESS, unlike the nearby invoice reports that need
    ''' INVOICE_MAINTENANCE.
    ''' </summary>
    Private Sub MnuReportsInvoiceListDueDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsInvoiceListDueDate.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrInvByDueDate
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The outstanding core report is gated by PARTS_MAINTENANCE and follows the modal pattern.
    ''' </summary>
    Private Sub MnuReportsPartsOutstandingCore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReportsPartsOutstandingCore.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim frmShow As New PrCoreOut
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' No permission check applies. FixCoreAdjData runs first and a "Done" message follows.
    ''' FixPOHeaderData starts only after the user dismisses that message, and no message is shown
    ''' after it.
    ''' </summary>
    Private Sub MnuSystemFileUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSystemFileUpdate.Click
        Cursor.Current = Cursors.WaitCursor
        DRALEVO.Update.FixCoreAdjData()
        MsgBox("Done")
        DRALEVO.Update.FixPOHeaderData()
        Cursor.Current = Cursors.Default
    End Sub
#End Region
End Class
