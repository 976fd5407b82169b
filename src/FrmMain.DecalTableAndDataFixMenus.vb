' Holds two one-off data repair routines, the main form's menu handlers and the customer due-list
' grid logic. FixPartLabData renumbers detail rows from counters kept in the system values table.
' FixPayableData resets payables that have no payment detail rows. Almost every menu handler
' follows one pattern: an access check, a wait cursor, and then a form opened either modally and
' disposed, or modelessly. ChkDisListStat decides whether the DbGCust grid is shown;
' FrmMain_Resize lays that grid out only while it is visible, and HighlightRec and the
' double-click handler act on its rows. Option Compare Text makes every = and <> string comparison
' here case-insensitive.
Option Compare Text

Imports System.IO
Imports VistaDB.DDA

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Global Variables(Wrkfiles)"

#End Region

    ''' <summary>
    ''' Gives every labour and part detail row a sequential DetId and then stores the next free
    ''' counters back into the system values row. Labour rows in work orders and invoices draw from
    ''' one counter and part rows from another, so each sequence runs across two tables.
    ''' </summary>
    Private Sub FixPartLabData()
        '* ensure detid is populated in the database.
        Dim LabId As Long
        Dim PartId As Long

        ' The counters are read from the first system values row, and they are written back to
        ' that same row at the end.
        SysVar.TSysValueTable.First()
        LabId = GetInt64Data(SysVar.TSysValueTable, "DetLabId")
        PartId = GetInt64Data(SysVar.TSysValueTable, "DetPartId")

        ' Walks every work order labour row in table order, giving each one the next labour
        ' number.
        SysVar.TWOLabTable.First()
        Do While SysVar.TWOLabTable.EndOfTable = False
            ' A row that cannot be locked keeps its old DetId and does not use up a number, so the
            ' next locked row gets the value it would have received.
            If LockRecord(SysVar.TWOLabTable, "W/O Labour") Then
                SysVar.TWOLabTable.PutInt64("DetId", LabId)
                LabId = LabId + 1
                SysVar.TWOLabTable.Post()
                SysVar.TWOLabTable.Unlock(SysVar.TWOLabTable.CurrentRow.RowId)
            End If
            SysVar.TWOLabTable.Next()
        Loop

        ' Part numbering starts from DetPartId and is independent of the labour counter.
        SysVar.TWOPartTable.First()
        Do While SysVar.TWOPartTable.EndOfTable = False
            If LockRecord(SysVar.TWOPartTable, "W/O Parts") Then
                SysVar.TWOPartTable.PutInt64("DetId", PartId)
                PartId = PartId + 1
                SysVar.TWOPartTable.Post()
                SysVar.TWOPartTable.Unlock(SysVar.TWOPartTable.CurrentRow.RowId)
            End If
            SysVar.TWOPartTable.Next()
        Loop

        ' LabId is not reset here, so invoice labour numbers continue after the last work order
        ' labour number. For example, if DetLabId was 50 and there are three work order labour
        ' rows, those rows get 50 to 52 and the first invoice labour row gets 53.
        SysVar.TInvLabTable.First()
        Do While SysVar.TInvLabTable.EndOfTable = False
            If LockRecord(SysVar.TInvLabTable, "Invoice Labour") Then
                SysVar.TInvLabTable.PutInt64("DetId", LabId)
                LabId = LabId + 1
                SysVar.TInvLabTable.Post()
                SysVar.TInvLabTable.Unlock(SysVar.TInvLabTable.CurrentRow.RowId)
            End If
            SysVar.TInvLabTable.Next()
        Loop

        ' Invoice parts continue the part sequence left by the work order parts loop, in the same
        ' way invoice labour continues the labour sequence.
        SysVar.TInvPartTable.First()
        Do While SysVar.TInvPartTable.EndOfTable = False
            If LockRecord(SysVar.TInvPartTable, "Invoice Parts") Then
                SysVar.TInvPartTable.PutInt64("DetId", PartId)
                PartId = PartId + 1
                SysVar.TInvPartTable.Post()
                SysVar.TInvPartTable.Unlock(SysVar.TInvPartTable.CurrentRow.RowId)
            End If
            SysVar.TInvPartTable.Next()
        Loop

        ' After the loops each counter already holds one past the last number used, and one more
        ' is added before it is stored. For example, with DetPartId 100 and three part rows in
        ' total, the rows get 100 to 102, PartId ends at 103, and 104 is written to DetPartId. If
        ' the system row cannot be locked, neither counter is saved.
        SysVar.TSysValueTable.First()
        If LockRecord(SysVar.TSysValueTable, "System Defaults") Then
            SysVar.TSysValueTable.PutInt64("DetPartId", PartId + 1)
            SysVar.TSysValueTable.PutInt64("DetLabId", LabId + 1)
            SysVar.TSysValueTable.Post()
            SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)
        End If
    End Sub

    ''' <summary>
    ''' Selects a fixed vendor's payables through SQL, then uses the direct table API to reset each
    ''' one that has no matching payment detail row back to an unpaid state. The SQL result only
    ''' supplies PAYID values; all changes go through the TPayable table handle.
    ''' </summary>
    Private Sub FixPayableData()
        '* Fix any badly entered payable information.
        '* Needed to do because no filewalk for accounts payable.
        Dim TPayableProv As IVistaDBTable = DBFOpen.OpenOneFile("PAYDET")
        Dim TPayable As IVistaDBTable = DBFOpen.OpenOneFile("PAYABLE")
        Dim Valid As Boolean
        Dim Connection As VistaDB.Provider.VistaDBDataAdapter
        Dim Paydet As DataSet = New DataSet
        Dim Counter As Integer
        Dim PayId As Long
        Dim SqlCommand As String

        Valid = True
        ' Only PAYID is used later; the other selected columns are not read.
        SqlCommand = "SELECT VENDOR, PAYID, AMT_PAID, STATUS, OUTSTAND, " &
                     "TOTAL FROM PAYABLE WHERE VENDOR = 'WESTCAN'"

        ' After each error message the query runs again when Retry is chosen. Cancel ends the
        ' loop with an empty table, so no payable is changed.
        Do While Valid = True
            Try
                ' A new adapter and command are built on each attempt so that a retry starts from
                ' fresh objects on the shared connection SysVar.TConn.
                Connection = New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(SqlCommand.ToString(), SysVar.TConn)
                }
                Connection.Fill(Paydet, "PAYABLE")
                Valid = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Payment Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Valid = False
                    ' The loop below looks up Tables("PAYABLE") by name, so after a cancel an
                    ' empty table is added to give that lookup something to find.
                    If Not Paydet.Tables.Contains("PAYABLE") Then Paydet.Tables.Add("PAYABLE")
                End If
            Finally
                ' Runs after both success and failure, so each attempt's adapter and command are
                ' disposed before a retry builds new ones.
                If Connection IsNot Nothing Then
                    Connection.SelectCommand.Dispose()
                    Connection.Dispose()
                    Connection = Nothing
                End If
            End Try
        Loop

        ' With an empty result, either from no matching rows or from a cancel, the loop body never
        ' runs and no payable is touched.
        For Counter = 0 To Paydet.Tables("PAYABLE").Rows.Count - 1
            PayId = CLng(Paydet.Tables("PAYABLE").Rows(Counter).Item("PAYID"))
            ' Both lookups use a "PAYID:<id>" key against a named index. A payable is reset only
            ' when there is no PAYDET row for its PAYID and the PAYABLE row itself can be found.
            If TPayableProv.Find("PAYID:" + PayId.ToString, "PAYDET_PAYID", False, False) = False Then
                If TPayable.Find("PAYID:" + PayId.ToString, "PAYABLE_PAYID", False, False) = True Then
                    If LockRecord(TPayable, "PAYABLE") Then
                        ' The payable is marked unpaid: amount paid 0, status DUE, outstanding set
                        ' equal to its Total, and the paid date cleared. A payable whose lock
                        ' fails is left unchanged.
                        TPayable.PutDouble("Amt_Paid", 0.0)
                        TPayable.PutString("Status", "DUE")
                        TPayable.PutDouble("OutSTand", GetDoubleData(TPayable, "Total"))
                        TPayable.PutNull("PaidDate")
                        TPayable.Post()
                        TPayable.Unlock(TPayable.CurrentRow.RowId)
                    End If
                End If
            End If
        Next

        ' Both table handles were opened by this routine, so they are closed and disposed here
        ' along with the DataSet.
        TPayable.Close()
        TPayable.Dispose()
        TPayableProv.Close()
        TPayableProv.Dispose()
        Paydet.Dispose()
    End Sub

#Region "Menu Routines"
    ''' <summary>
    ''' Each menu handler below follows this shape unless noted: ScrAccess must return True for the
    ''' given section and access letters, the form is shown modally with the main form as owner, and
    ''' it is disposed once ShowDialog returns. The wait cursor only covers the time taken to build
    ''' the form.
    ''' </summary>
    Private Sub MnuPartsInventoryInActive_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuPartsInventoryInActive.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim finv As New PartsHist
            finv.ShowDialog(Me)
            finv.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsPartsCostList_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsPartsCostList.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrPartsCost = New PrPartsCost
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' No access check is made here, and the form is shown modelessly, so this handler returns at
    ''' once and does not dispose it.
    ''' </summary>
    Private Sub MnuSystemTruckIDUpdate_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuSystemTruckIDUpdate.Click
        Dim frm As FrmCheck = New FrmCheck
        frm.Show()
    End Sub

    Private Sub MnuDecaltoExpire_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuDecaltoExpire.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim decl As New FrmDecal
            decl.ShowDialog(Me)
            decl.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuDecalPurchase_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuDecalPurchase.Click
        If ScrAccess(SysVar.DECAL_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim decPu As New FrmDecPurch
            decPu.ShowDialog(Me)
            decPu.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Shown modelessly with Show, so the wait cursor is reset as soon as the form appears and the
    ''' form is not disposed here.
    ''' </summary>
    Private Sub MnuDecalAssignDecal_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuDecalAssignDecal.Click
        If ScrAccess(SysVar.DECAL_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim decAs As New FrmDecInvent
            decAs.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsDecalInspection_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsDecalInspection.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrDecIns = New PrDecIns
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsScheduleMaint_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsScheduleMaint.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrSchMaint = New PrSchMaint
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsDecalExpiryFromVehicle_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsDecalExpiryFromVehicle.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrMvDecInv = New PrMvDecInv
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsDecalCustomerTruckList_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsDecalCustomerTruckList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrMvCustTruckList = New PrMvCustTruckList
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsOutInvoicebyCust_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsOutInvoicebyCust.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrCustSales = New PrCustSales
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsInvoiceListByCustomerUnit_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsInvoiceListByCustomerUnit.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrInvOutUnit = New PrInvOutUnit
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsInvoicePaidListByCustomer_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsInvoicePaidListByCustomer.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrPaidInv = New PrPaidInv
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsWorkOrderList_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsWorkOrderList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrWordList = New PrWordList
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Global change screens require "W" in the supervisor section rather than the "WV" used by the
    ''' report entries.
    ''' </summary>
    Private Sub MnuGlobalChangeMergeUnitNo_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuGlobalChangeMergeUnitNo.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As MergeUnitNo = New MergeUnitNo
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Opens the scheduler with no access check and with single-space arguments; MnuAppointments
    ''' routes here as well.
    ''' </summary>
    Private Sub MnuSystemScheduler_Click(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) Handles MnuSystemScheduler.Click
        Cursor.Current = Cursors.WaitCursor
        Dim Frm As Schedule = New Schedule(" ", " ")
        Frm.ShowDialog(Me)
        Frm.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MnuSystemSchedulerRemove_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuSystemSchedulerRemove.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As RemSDetail = New RemSDetail
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuAppointments_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuAppointments.Click
        ' Passes the original sender and event arguments through, so both menu items behave
        ' identically.
        MnuSystemScheduler_Click(sender, e)
    End Sub

    Private Sub MnuSystemEMailDef_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuSystemEMailDef.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As FrmSMTP = New FrmSMTP
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuHelpFile_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuHelpFile.Click
        ' The help file is expected in the program folder, beside the executable, not in the data
        ' folder.
        Help.ShowHelp(Me, Application.StartupPath.ToString + "\Invoicing.chm")
    End Sub

    Private Sub MnuSystemPartsDefault_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuSystemPartsDefault.Click
        '* menu item System - Setup - Parts Default
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim pFrm As PartsDef = New PartsDef
            pFrm.ShowDialog(Me)
            pFrm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuGlobalChangePartPrice_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuGlobalChangePartPrice.Click
        '* menu Global Change - Parts Price Change
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim pFrm As ChpPartsPrice = New ChpPartsPrice
            pFrm.ShowDialog(Me)
            pFrm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuPartsCategory_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuPartsCategory.Click
        '* menu item Parts - Parts Category (Table)
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = True Then
            ' Shown modelessly; MnuTablesPartsCategory_Click also routes here, so both menus apply
            ' the same access check.
            Cursor.Current = Cursors.WaitCursor
            Dim FrmCat As New FrmPartCat
            FrmCat.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsPartsSalesList_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsPartsSalesList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim frm As PrPartSold = New PrPartSold
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuSystemChequelayout_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuSystemChequelayout.Click
        ' Access to the cheque layout is gated by SuperRight instead of ScrAccess.
        If SuperRight() = True Then
            Dim frm As CheqDesign
            Cursor.Current = Cursors.WaitCursor
            ' The default layout is copied from the program folder only when the data folder has
            ' none, so an edited layout is never overwritten. If the copy fails the form is not
            ' opened.
            If File.Exists(iDataFilePath + "CHEQ_VSI.FLXR") = False Then
                Try
                    File.Copy(Application.StartupPath + "\CHEQ_VSI.FLXR", iDataFilePath + "CHEQ_VSI.FLXR")
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Cheque Layout")
                    Exit Sub
                End Try
            End If

            ' The designer opens only once a layout file exists in the data folder, either one
            ' found there already or one just copied in.
            frm = New CheqDesign
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsPartsCategory_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsPartsCategory.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim Frm As PrPartCat = New PrPartCat
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsInvListClosedInvNum_Click(ByVal sender As System.Object,
                                              ByVal e As System.EventArgs) Handles MnuReportsInvListClosedInvNum.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim Frm As PrInvNumList = New PrInvNumList
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuSystemPostingPeriod_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuSystemPostingPeriod.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim FrmFiscal As FrmFiscalDates = New FrmFiscalDates
            FrmFiscal.ShowDialog(Me)
            FrmFiscal.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    '* Receipt Menu Items

    Private Sub MnuReceiptsDBCR_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReceiptsDBCR.Click
        '* menu item Receipt - Customer Debit and Credit Notes
        If ScrAccess(SysVar.AR_MAINTENANCE, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim dbcr As DbCrInv = New DbCrInv()
            dbcr.ShowDialog(Me)
            dbcr.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuTablesEmployee_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuTablesEmployee.Click
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            ' Table maintenance forms such as this one are opened modelessly and are not disposed
            ' by the handler.
            Dim FrmEm As New FrmEmployee
            FrmEm.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReminder_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReminder.Click
        ' Both checks must pass; AndAlso means ScrAccess is called only when ChkAccess has already
        ' returned True.
        If ChkAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") = True AndAlso
            ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            ' The reminder form is built with False, unlike any other call shown here.
            Dim frm As FrmReminder = New FrmReminder(False)
            frm.ShowDialog(Me)
            frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub


#End Region

#Region "Form Functions"


    Private Sub FrmMain_Resize(ByVal sender As Object,
                ByVal e As System.EventArgs) Handles Me.Resize
        LblCopyRight.Width = Me.Width - 10
        LblCopyRight.Height = 22
        LblCopyRight.Top = StatBar.Location.Y - LblCopyRight.Height
        LblCopyRight.Left = 0
        ' The grid is placed only while visible: its top is 5 pixels below the menu strip, its
        ' bottom is 10 pixels above the label, and its right edge is 100 pixels in from the form's
        ' width. For example, with the menu at Top 0, Height 24 and the label's top at 500, the
        ' grid's top is 29 and its height is 500 - 10 - 29 = 461.
        If DbGCust.Visible = True Then
            DbGCust.Height = LblCopyRight.Top - 10 - (TSMenu.Top + TSMenu.Height + 5)
            DbGCust.Top = TSMenu.Top + TSMenu.Height + 5
            DbGCust.Left = Me.Width - (DbGCust.Width + 100)
        End If
    End Sub


#End Region

    Private Sub MnuReportsInvLabCode_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsInvLabCode.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim Frm As PrLabInv = New PrLabInv
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' Decides from the user's PASSWD row whether the receivables due grid is shown, and sets
    ''' lArDueList and SysVar.iDispArList to match the grid's visibility. The grid is filled through
    ''' DisplayArGrid only when it is turned on.
    ''' </summary>
    Private Sub ChkDisListStat()
        '* Function to check if the due list is to be displayed for the user
        Dim isdueList As Boolean = False
        Dim Retry As Boolean
        Dim Connection As VistaDB.Provider.VistaDBDataAdapter
        Dim Passwd As DataSet = New DataSet
        Dim SqlCommand As String
        Dim Counter As Integer

        ' The padded id is written back into SysVar.iUserId itself, so every later use of the
        ' shared id sees the padded form. The query parameter below matches on that value.
        SysVar.iUserId = FillInSpace(SysVar.iUserId.ToString, 10)
        Retry = True
        ' The login id is passed as a parameter, not built into the SQL text.
        SqlCommand = "SELECT LOGINID, DISDUELIST FROM PASSWD WHERE LOGINID = @LoginId"
        Do While Retry = True
            Try
                Dim Cmd As New VistaDB.Provider.VistaDBCommand(SqlCommand.ToString(), SysVar.TConn)
                Cmd.Parameters.AddWithValue("@LoginId", SysVar.iUserId.ToString)
                Connection = New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = Cmd
                }
                ' The adapter is disposed only on this success path. After a cancel, an empty
                ' PASSWD table is added so that the lookup below still finds a table.
                Connection.Fill(Passwd, "PASSWD")
                Retry = False
                Connection.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System User Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Retry = False
                    If Not Passwd.Tables.Contains("PASSWD") Then Passwd.Tables.Add("PASSWD")
                End If
            End Try
        Loop

        ' If several rows match, the last row's flag wins. No rows, which includes a cancelled
        ' query, leaves the flag False.
        For Counter = 0 To Passwd.Tables("PASSWD").Rows.Count - 1
            isdueList = CBool(Passwd.Tables("PASSWD").Rows(Counter).Item("DISDUELIST"))
        Next
        Passwd.Dispose()

        ' When the user's flag is off, the grid is hidden and both flags are cleared before any
        ' licence or access check is made.
        If isdueList = False Then
            lArDueList = False
            SysVar.iDispArList = False
            DbGCust.Visible = False
            Exit Sub
        End If

        ' When the trimmed licence code equals this fixed value, compared case-insensitively under
        ' Option Compare Text, the grid stays hidden even if the user's flag is set.
        If SysVar.iLicCode.ToString.Trim <> "W433FT65HK761252" Then
            If isdueList = True Then
                ' Showing the list also requires write access to reports. Without it, the grid's
                ' visibility and both flags are left as they were before this call.
                If ChkAccess(SysVar.REPORTS_ACCESS, "W") = True Then
                    lArDueList = True
                    SysVar.iDispArList = True
                    DbGCust.Visible = True
                    DisplayArGrid()
                End If
            Else
                DbGCust.Visible = False
                lArDueList = False
                SysVar.iDispArList = False
            End If
        Else
            DbGCust.Visible = False
            lArDueList = False
            SysVar.iDispArList = False
        End If
    End Sub

    ''' <summary>
    ''' Moves the grid's current row to the first row after the current one whose first column,
    ''' trimmed, matches cName, wrapping round past the end of the grid.
    ''' </summary>
    Private Sub HighlightRec(ByVal cName As String)
        '* function to move the list to the row of the given customer
        Dim Count As Integer
        Dim CurRow As Integer
        Dim SearchRow As Integer

        ' A negative bookmark means the grid has no current row, so there is nothing to search
        ' from.
        If DbGCust.Bookmark < 0 Then Exit Sub

        Count = DbGCust.Splits(0).Rows.Count
        CurRow = DbGCust.Row
        ' The search begins one row past the current row and wraps with Mod. For example, with 5
        ' rows and current row 3, it checks rows 4, 0, 1 and 2, then stops on returning to 3.
        SearchRow = (CurRow + 1) Mod Count

        Do While SearchRow <> CurRow
            ' Both sides are trimmed, and Option Compare Text makes the match case-insensitive.
            If DbGCust(SearchRow, 0).ToString.Trim.ToString.Trim = cName.ToString.Trim Then
                Exit Do
            End If
            SearchRow = (SearchRow + 1) Mod Count
        Loop
        ' If nothing matches, SearchRow has come back to CurRow, so the selection does not move
        ' and the current row itself is never compared.
        DbGCust.Row = SearchRow
    End Sub

    Private Sub DbGCust_DoubleClick(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles DbGCust.DoubleClick
        '* Open Invoice selected in the list
        Dim InvId As String

        ' Acts only when a row is current; column 4 of that row supplies the invoice id passed to
        ' DisInvoice.
        If DbGCust.Bookmark >= 0 Then
            InvId = CStr(DbGCust.Item(DbGCust.Bookmark, 4))
            Cursor.Current = Cursors.WaitCursor

            Dim Fin As New DisInvoice(InvId.ToString)

            Fin.ShowDialog(Me)
            Fin.Dispose()

            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuTablesGLCode_Click(ByVal sender As System.Object,
                                   ByVal e As System.EventArgs) Handles MnuTablesGLCode.Click
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim FrmGL As New FrmGlCode
            FrmGL.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuGlobalChangePartCat_Click(ByVal sender As System.Object,
                 ByVal e As System.EventArgs) Handles MnuGlobalChangePartCat.Click
        '* menu Global Change - Part Category Assignment
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim pFrm As ChgPartCat = New ChgPartCat
            pFrm.ShowDialog(Me)
            pFrm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsPartsLocation_Click(ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles MnuReportsPartsLocation.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim Frm As PrPartLoc = New PrPartLoc
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsPartsSalesPurchase_Click(ByVal sender As System.Object,
                                         ByVal e As System.EventArgs) Handles MnuReportsPartsSalesPurchase.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim Frm As PrPartsSalesPurchase = New PrPartsSalesPurchase
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsInvoiceListByGLCode_Click(ByVal sender As System.Object,
                                         ByVal e As System.EventArgs) Handles MnuReportsInvoiceListByGLCode.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim Frm As PrInvByGl = New PrInvByGl
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' This report is gated by the invoice maintenance section, not by the reports section the
    ''' other report entries use.
    ''' </summary>
    Private Sub MnuReportsWorkOrderDetailList_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsWorkOrderDetailList.Click
        '* menu item Reports - Work Order Detail List
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim Frm As PrWordDet = New PrWordDet
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsQWOList_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuReportsQWOList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim Frm As PrWoList = New PrWoList
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuTablesVehicleMake_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuTablesVehicleMake.Click
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            ' The vehicle make table opens modelessly, with a single-space argument.
            Dim FrmMk As New FrmTrMake(" ")
            FrmMk.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuTablesCellProvider_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MnuTablesCellProvider.Click
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim FrmCp As New FrmCellProv
            FrmCp.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuTablesTxtMessages_Click(ByVal sender As System.Object,
                    ByVal e As System.EventArgs) Handles MnuTablesTxtMessages.Click
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim FrmTxt As FrmTxtMsg = New FrmTxtMsg
            FrmTxt.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuTablesPartsCategory_Click(ByVal sender As System.Object,
                 ByVal e As System.EventArgs) Handles MnuTablesPartsCategory.Click
        ' Reuses the Parts menu handler, so the access check and form are the same for both
        ' entries.
        MnuPartsCategory_Click(sender, e)
    End Sub

    Private Sub MnuTablesPOType_Click(ByVal sender As System.Object,
                 ByVal e As System.EventArgs) Handles MnuTablesPOType.Click
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim FrmType As New FrmPOType
            FrmType.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Opens the PO type global change modally under the supervisor "W" check, unlike the PO type
    ''' table, which opens modelessly.
    ''' </summary>
    Private Sub MnuGlobalChangePOType_Click(ByVal sender As System.Object,
             ByVal e As System.EventArgs) Handles MnuGlobalChangePOType.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim FrmType As ChgPOType = New ChgPOType
            FrmType.ShowDialog(Me)
            FrmType.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuReportsWOListToInvoice_Click(ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles MnuReportsWOListToInvoice.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim Frm As PrWOToInvoice = New PrWOToInvoice
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Follows the same supervisor-gated modal pattern as the part category global change.
    ''' </summary>
    Private Sub MnuGlobalChangeLabourCat_Click(ByVal sender As System.Object,
             ByVal e As System.EventArgs) Handles MnuGlobalChangeLabourCat.Click
        '* menu Global Change - Labour Category Assignment
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            Cursor.Current = Cursors.WaitCursor
            Dim pFrm As ChgLabCat = New ChgLabCat
            pFrm.ShowDialog(Me)
            pFrm.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

End Class
