' The main window of the invoicing program. At startup it locates and opens the data file, shows
' the login and loads the defaults. It then sends each menu choice through an access check to a
' screen. It keeps the list of amounts due and closes the data file once when the window closes.
' Load must finish before the first Activated, which shows the pop-ups. The Boolean fields carry
' state between these events and decide which steps run and whether they run again.
Imports System.Net.Mail
Imports VB = Microsoft.VisualBasic
Imports C1.Win.C1Report
Imports C1.Win.C1Sizer
Imports C1.Win.FlexReport
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set only by File - Exit just before Close, so FormClosing skips its question for that close.
    ''' </summary>
    Dim lByExit As Boolean
    ''' <summary>
    ''' Set by ChkPopUp before the reminder dialog opens, so the reminders appear at most once per
    ''' run, whatever later activations do.
    ''' </summary>
    Dim lReminder As Boolean
    ''' <summary>
    ''' While True, every activation after the first reloads the due list through DisplayArGrid.
    ''' </summary>
    Dim lArDueList As Boolean
    ''' <summary>
    ''' Set last in Load and cleared by the first activation, so ChkPopUp runs once, after the
    ''' window is shown.
    ''' </summary>
    Dim lOpenFirst As Boolean
    ''' <summary>
    ''' True from the moment the data file is open until FormClosing closes it. LoadDataBaseDef also
    ''' reads it to tell the first start from File - Open Existing.
    ''' </summary>
    Dim lCloseFiles As Boolean

#Region " Start "
    ''' <summary>
    ''' The start: the data file's definition (the first start asks for one), the file opened, the
    ''' login, the defaults, the licence state (it reads the company name), then the title and status bar.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' End stops the program at once, so FormClosing never runs and nothing needs closing yet.
        If Not LoadDataBaseDef() Then
            End
        End If
        If Not OpenMainVDBFile() Then
            End
        End If
        ' Set only after the file opened, so FormClosing never closes a file that was never
        ' opened.
        lCloseFiles = True
        Dim frmSet As New FrmPass
        ' Cancelling the login ends the program here; only OK reaches the defaults and licence
        ' check.
        If frmSet.ShowDialog(Me) <> DialogResult.OK Then
            End
        End If
        frmSet.Dispose()
        LoadDefaults()
        CheckLicense()
        ' Built after the login and LoadDefaults, because the user and company names it shows are
        ' filled by them.
        Text = "Truck Repair Shop Invoicing System   " & iClientName.ToString.Trim & "     " & iUserName.ToString & "    " & iDataFileName.ToString.Trim
        StatBarPan2.Text = (iUserName.ToString)
        lOpenFirst = True
    End Sub

    ''' <summary>
    ''' The pop-ups wait for the first activation, so they appear over a finished main window; later
    ''' activations refresh the due list.
    ''' </summary>
    Private Sub FrmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.GotFocus
        ' Handles both Activated and GotFocus, so one switch back to the window can run this
        ' twice. The first run takes the pop-up branch; later runs only refresh the due list.
        If lOpenFirst Then
            lOpenFirst = False
            ChkPopUp()
        ElseIf lArDueList Then
            DisplayArGrid()
        End If
    End Sub

    Private Sub FrmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab so focus moves to the next control. SuppressKeyPress keeps the
        ' Enter itself from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Closing the window asks first unless File - Exit did; the data file is closed last.
    ''' </summary>
    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only closes the user starts get the question; other reasons, such as a Windows shutdown,
        ' go straight to closing the files. With lByExit False and the answer No, the close is
        ' cancelled and the file stays open.
        If Not lByExit AndAlso e.CloseReason = CloseReason.UserClosing Then
            If MsgBox("Exit Truck Repair Shop Invoicing System?", MsgBoxStyle.YesNo, "Exit") <> MsgBoxResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Cleared before closing, so a second FormClosing, after a cancel or a repeated Close,
        ' does not close the connection and file again. The connection is closed before the file
        ' under it.
        If lCloseFiles Then
            lCloseFiles = False
            TConn.Close()
            CloseVDBFile()
        End If
    End Sub

    ''' <summary>
    ''' Reads the data file's folder and name that Path.Txt keeps in the user data folder. On the
    ''' first start, or when that file is gone, SelVdb lets the user choose or create one; so does
    ''' File - Open Existing (a file is open then: lCloseFiles), offering the file in use first.
    ''' </summary>
    Private Function LoadDataBaseDef() As Boolean
        ' The same folder is given to GetDataPath and to SelVdb, so both read and write the same
        ' Path.Txt.
        Dim cSysPath As String = ReturnUserDataPath()
        ' On the first start the globals are blanked and a non-empty result from GetDataPath means
        ' a saved definition was found, so no dialog appears. With a file open they keep their
        ' values for SelVdb to offer.
        If Not lCloseFiles Then
            iDataFilePath = ""
            iDataFileName = ""
            If GetDataPath(cSysPath).Length > 0 Then Return True
        End If
        Dim frmSel As New SelVdb(cSysPath)
        ' AndAlso checks the name only after OK, and a blank name counts as failure even after OK.
        Dim lOk As Boolean = frmSel.ShowDialog(Me) = DialogResult.OK AndAlso iDataFileName.ToString.Trim.Length > 0
        frmSel.Dispose()
        Return lOk
    End Function

    ''' <summary>
    ''' The licence state comes from the key that LicKey saved; without a valid one the program runs
    ''' as a demonstration.
    ''' </summary>
    Private Sub CheckLicense()
        Dim cKey As String = ""
        Dim cKeyFile As String = ReturnUserDataPath() & "AABSG.Txt"
        If System.IO.File.Exists(cKeyFile) Then
            ' Uses legacy file number 1. Each Input overwrites cKey, so the last comma-separated
            ' field read is the one checked. A file holding "X","Y" leaves cKey as "Y".
            FileOpen(1, cKeyFile, OpenMode.Input)
            Do Until EOF(1)
                Input(1, cKey)
            Loop
            FileClose(1)
        End If
        iLicense = GetLicenseNumber(cKey.Trim)
        ' IIf evaluates both branches and returns Object, hence ToString. The key is kept only
        ' while the program is licensed; otherwise the code is empty.
        iLicCode = IIf(iLicense, cKey.Trim, "").ToString
    End Sub

    ''' <summary>
    ''' After a login: the startup screen while the company asks for it (SYSVALUE OPENHELP), the
    ''' service reminders due, and the list of amounts due.
    ''' </summary>
    Private Sub ChkPopUp()
        ' Tested on every first activation, so the startup screen keeps appearing at each run
        ' until that system value is turned off.
        If ReturnSysValueBoolean("OPENHELP") Then
            Dim frmHelp As New FrmSetup
            frmHelp.ShowDialog(Me)
            frmHelp.Dispose()
        End If
        ' View rights on table data are enough to see the reminders; a user without them never
        ' gets this dialog.
        If Not lReminder AndAlso ChkAccess(SysVar.TABLEDATA_MAINTENANCE, "V") Then
            lReminder = True
            Dim frmRem As New FrmReminder(False)
            frmRem.ShowDialog(Me)
            frmRem.Dispose()
        End If
        ' Runs after the modal dialogs above have closed.
        ChkDisListStat()
    End Sub

    ''' <summary>
    ''' Fills the due list with the invoices still due: customer, invoice, date and amount, and the
    ''' customer id in column 4, which a double click opens in DisInvoice.
    ''' </summary>
    Private Sub DisplayArGrid()
        Dim dsDue As New DataSet
        Try
            ' Joins each invoice to its customer. Any non-zero OUTSTAND qualifies, so negative
            ' balances appear too. The STATUS literal includes a trailing space and must match the
            ' stored value exactly.
            Dim daDue As New VistaDB.Provider.VistaDBDataAdapter("SELECT CUSTOMER.COMPANY, INVOICE.INVOICE, INVOICE.INVDATE, INVOICE.OUTSTAND, INVOICE.CUST_ID FROM INVOICE, CUSTOMER WHERE INVOICE.CUST_ID = CUSTOMER.CUST_ID AND INVOICE.STATUS = 'DUE ' AND INVOICE.OUTSTAND <> 0 ORDER BY CUSTOMER.COMPANY, INVOICE.INVOICE", TConn)
            daDue.Fill(dsDue, "DUELIST")
            ' A new DataSet is bound on each call, so every refresh replaces the rows rather than
            ' adding to them.
            DbGCust.SetDataBinding(dsDue, "DUELIST", True)
            daDue.Dispose()
        Catch ex As Exception
            ' On a query error the grid keeps whatever it showed before.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try
    End Sub
#End Region

#Region " Menu "
    Private Sub MnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuFileExit.Click
        ' Set before Close so FormClosing skips its question.
        lByExit = True
        Close()
    End Sub

    Private Sub MnuFileReIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuFileReIndex.Click
        ' Re-indexing needs supervisor write rights.
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Exit Sub
        ' The connection and the file are closed while the ReIndex dialog runs and reopened after
        ' it. If reopening fails, the main window closes.
        TConn.Close()
        CloseVDBFile()
        Cursor.Current = Cursors.WaitCursor
        With New ReIndex(False) : .ShowDialog(Me) : .Dispose() : End With
        If Not OpenMainVDBFile() Then
            Close()
            MyBase.Dispose()
            Exit Sub
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens a screen after the access check of its part: 1 system, 2 tables, 3 parts,
    ''' 4 customers, 5 receipts, 6 invoices, 8 reports, 9 payables; view is enough unless cWType
    ''' asks "W", as the menu neighbours that change records do.
    ''' </summary>
    Private Sub ShowScreen(ByVal nScreen As Integer, ByVal frmShow As Form, Optional ByVal cWType As String = "WV")
        ' The caller builds the screen before the check, so it is disposed here on denial as well.
        ' Write-only rights pass "W"; otherwise view or write is enough.
        If ScrAccess(nScreen, cWType) = False Then
            frmShow.Dispose()
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        ' Modal: the menu is blocked until the screen closes, then the screen is disposed.
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MnuInvoicing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuInvoicing.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Cursor.Current = Cursors.WaitCursor
            ' Shown non-modally, so several invoice windows can be open while the menu stays
            ' usable. WinForms disposes such a form when it closes.
            Dim f As New FrmInvoice(0L) : f.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuEstimates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEstimates.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Cursor.Current = Cursors.WaitCursor
            ' Non-modal like the invoice screen, under the same invoice access check.
            Dim f As New FrmEst : f.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuPrintInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPrintInvoice.Click
        ShowScreen(SysVar.INVOICE_MAINTENANCE, New PrInv)
    End Sub

    Private Sub MnuTablesCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuTablesCustomer.Click
        ShowScreen(SysVar.CUSTOMER_MAINTENANCE, New LookCust(" ", "CUSTID"))
    End Sub

    Private Sub MnuTablesPartsInventory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuTablesPartsInventory.Click
        ShowScreen(SysVar.PARTS_MAINTENANCE, New FrmParts)
    End Sub

    Private Sub MnuTablesLabourRates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuTablesLabourRates.Click
        ShowScreen(SysVar.TABLEDATA_MAINTENANCE, New FrmLabour)
    End Sub

    Private Sub MnuTablesLabourCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuTablesLabourCategory.Click
        ShowScreen(SysVar.TABLEDATA_MAINTENANCE, New FrmLabCat)
    End Sub

    Private Sub MnuTablesVendor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuTablesVendor.Click
        ShowScreen(SysVar.TABLEDATA_MAINTENANCE, New FrmVendor)
    End Sub

    Private Sub MnuTablesPaymentType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuTablesPaymentType.Click
        ShowScreen(SysVar.TABLEDATA_MAINTENANCE, New FrmPayType)
    End Sub

    Private Sub MnuReceiptsApplyPayments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReceiptsApplyPayments.Click
        ' Write rights are required because payments change records.
        ShowScreen(SysVar.AR_MAINTENANCE, New PayInv(""), "W")
    End Sub

    Private Sub MnuReceiptsOutstandingList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReceiptsOutstandingList.Click
        ShowScreen(SysVar.AR_MAINTENANCE, New CustBalList)
    End Sub

    Private Sub MnuReceiptsRevPayment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReceiptsRevPayment.Click
        ShowScreen(SysVar.AR_MAINTENANCE, New Reverse, "W")
    End Sub

    Private Sub MnuPayablesInvoices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPayablesInvoices.Click
        ' Payables screens use the default "WV", so view rights open them too.
        ShowScreen(SysVar.AP_MAINTENANCE, New Payable)
    End Sub

    Private Sub MnuPayablesPayments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPayablesPayments.Click
        ShowScreen(SysVar.AP_MAINTENANCE, New APPay)
    End Sub

    Private Sub MnuPayablesReverse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPayablesReverse.Click
        ShowScreen(SysVar.AP_MAINTENANCE, New ApRev)
    End Sub

    Private Sub MnuPayablesType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuPayablesType.Click
        ShowScreen(SysVar.AP_MAINTENANCE, New FrmApType)
    End Sub

    Private Sub MnuReportsAgedAr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsAgedAr.Click
        ' Reports need only view rights on report access.
        ShowScreen(SysVar.REPORTS_ACCESS, New AgedAr(True))
    End Sub

    Private Sub MnuReportsALLInvoiceList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsALLInvoiceList.Click
        ShowScreen(SysVar.REPORTS_ACCESS, New PrAllInvoice)
    End Sub

    Private Sub MnuReportsInvListClosed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsInvListClosed.Click
        ShowScreen(SysVar.REPORTS_ACCESS, New PrInvList)
    End Sub

    Private Sub MnuReportsInvoiceListOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsInvoiceListOpen.Click
        ShowScreen(SysVar.REPORTS_ACCESS, New PrInvOpen)
    End Sub

    Private Sub MnuReportsOutStandingbyCust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsOutStandingbyCust.Click
        ShowScreen(SysVar.REPORTS_ACCESS, New PrCustOut)
    End Sub

    Private Sub MnuReportsSalesSummary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuReportsSalesSummary.Click
        ShowScreen(SysVar.REPORTS_ACCESS, New PrSumm)
    End Sub

    Private Sub MnuSystemUser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemUser.Click
        ' User maintenance needs supervisor write rights.
        ShowScreen(SysVar.INVOICE_SUPERVISOR, New FrmUser, "W")
    End Sub

    Private Sub MnuSystemSysDefaults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemSysDefaults.Click
        ShowScreen(SysVar.INVOICE_SUPERVISOR, New SysValue, "W")
        ' Runs even when access was denied, reloading the defaults so changes take effect without
        ' a restart.
        LoadDefaults()
    End Sub

    Private Sub MnuSystemSalesTax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemSalesTax.Click
        ShowScreen(SysVar.INVOICE_SUPERVISOR, New TaxDefault, "W")
    End Sub

    Private Sub MnuSystemEstimatesDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemEstimatesDefault.Click
        ShowScreen(SysVar.INVOICE_SUPERVISOR, New EstDefault, "W")
    End Sub

    Private Sub MnuSystemLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemLogo.Click
        ShowScreen(SysVar.INVOICE_SUPERVISOR, New Logo, "W")
    End Sub

    Private Sub MnuSystemAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemAbout.Click
        ' The licence line follows iLicense, set by CheckLicense at startup.
        MsgBox(My.Application.Info.Title & "   Version " & My.Application.Info.Version.ToString & vbCrLf & My.Application.Info.Copyright & vbCrLf & vbCrLf & "Data File: " & iDataFilePath.ToString.Trim & iDataFileName.ToString.Trim & vbCrLf & IIf(iLicense, "Licensed", "DEMO SYSTEM").ToString, MsgBoxStyle.Information, "About Truck Repair Shop Invoicing System")
    End Sub

    ''' <summary>
    ''' The logged in user changes his own password: the current one first, then the new one twice.
    ''' </summary>
    Private Sub MnuSystemChangePassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemChangePassword.Click
        ' Both sides are trimmed and uppercased, so the comparison ignores case and surrounding
        ' spaces. A cancelled InputBox counts as a wrong password unless the stored one is blank.
        If InputBox("Current Password", "Change Password").Trim.ToUpper <> iPassword.ToString.Trim.ToUpper Then
            MsgBox("Error in User / Login Password", MsgBoxStyle.Critical, "Change Password")
            Exit Sub
        End If
        Dim cNew As String = InputBox("New Password", "Change Password").Trim.ToUpper
        ' OrElse skips the confirmation prompt when the new password is empty. Example: "abc" and
        ' "ABC " both become "ABC" and match.
        If cNew.Length = 0 OrElse InputBox("Confirm New Password", "Change Password").Trim.ToUpper <> cNew Then
            MsgBox("Password not changed", MsgBoxStyle.Critical, "Change Password")
            Exit Sub
        End If
        Try
            Dim Cmd As New VistaDB.Provider.VistaDBCommand("UPDATE PASSWD SET PASSWORD = @PASSWORD WHERE LOGINID = @LOGINID", TConn)
            Cmd.Parameters.AddWithValue("@PASSWORD", cNew)
            ' The login id is trimmed, then passed through FillInSpace with a width of 10 before
            ' it is compared with LOGINID.
            Cmd.Parameters.AddWithValue("@LOGINID", FillInSpace(iUserId.ToString.Trim, 10))
            Cmd.ExecuteNonQuery()
            ' Updated only after the UPDATE ran without error, so the next change compares against
            ' the new password.
            iPassword = cNew
            MsgBox("Password changed", MsgBoxStyle.Information, "Change Password")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "System Security Database Connection - SQL Error")
        End Try
    End Sub
#End Region
End Class
