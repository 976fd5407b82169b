Imports VistaDB.DDA
Imports VistaDB

Partial Public Class ReIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the indexes of every table in each ticked group, in the fixed order of the blocks
    ''' below, not the order in which the boxes were ticked. It then closes the database and, unless
    ''' lIndexAllNow is set, packs it. All the work runs synchronously on the UI thread, so status
    ''' changes are followed by Refresh to paint them before the next long call. Each table follows
    ''' the same steps: open, check, build the indexes one by one, Post, Close, and for some tables
    ''' UpDateIndDate.
    ''' </summary>
    Private Sub BtnIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIndex.Click

        ' The wait cursor covers the whole run, including the pack. It returns to Default only
        ' after the pack has finished, or when the exclusive open fails.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' With both buttons disabled, the user cannot start a second run against the open
        ' exclusive connection or close the form partway through a rebuild. They are enabled again
        ' only at the very end, or when the exclusive open fails.
        BtnIndex.Enabled = False
        BtnExit.Enabled = False
        ' The same packing text is set again just before the real pack at the end of the handler.
        ' Here it is the first status the user sees. It stays on screen while the shared
        ' connection closes and the exclusive open is tried, until the first ticked block sets its
        ' own caption. If the open fails, the message box appears over this text and nothing in
        ' the Catch replaces it.
        LblMsg.Text = "Packing Database - Please Wait...."
        ' Refresh paints the label at once. Without it, the text would appear only after the
        ' handler returned, because the message loop does not run while this method is busy.
        LblMsg.Refresh()

        ' The application's own shared connection is closed first, so vDb holds no handle on the
        ' data file when the exclusive open below is requested. vDb is then replaced by the
        ' exclusive connection.
        If vDb IsNot Nothing Then vDb.Close()  'close the database

        ' The Try wraps only the OpenDatabase call. The Catch names
        ' VistaDB.Diagnostic.VistaDBException, so an exception of any other type raised by the
        ' open is not handled here and leaves the handler directly.
        Try
            ' ExclusiveReadWrite keeps every other user out of the data file until vDb is closed
            ' again, and both the index rebuilds and the pack at the end depend on that. The path
            ' joins iDataFilePath and iDataFileName directly, with no separator added, so the
            ' folder value has to end with one already.
            vDb = VistaDBEngine.Connections.OpenDDA().OpenDatabase(SysVar.iDataFilePath.ToString & SysVar.iDataFileName.ToString, VistaDBDatabaseOpenMode.ExclusiveReadWrite, Nothing)             'open exclusive
        Catch ex As VistaDB.Diagnostic.VistaDBException
            ' Any error ends the run here. For error 117 the message tells the user to log everyone out,
            ' and lClosed is set before leaving, the same as after a completed run.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' The cursor and both buttons are restored before either message box is shown. Once
            ' the user dismisses the box, the form can be used again for another attempt with no
            ' further step.
            BtnIndex.Enabled = True
            BtnExit.Enabled = True
            ' ErrorId is the only value tested. Any other VistaDBException skips this If and goes
            ' on to the generic message at the end of the Catch.
            If ex.ErrorId = 117 Then  'already opened in exclusive mode
                MsgBox("CANNOT Open Database in Exclusive Mode. Data file open by another user.  Please log all the users out of the Truck Repair Shop Invoicing System before proceeding.", MsgBoxStyle.Critical, "System Data File Access")
                ' Among the two error exits, only this one sets lClosed. The generic error path
                ' below leaves it as it was.
                lClosed = True
                Exit Sub
            End If
            ' The engine's own message text is shown unchanged, under the same caption as the
            ' exclusive-access message, so the two failures differ only in their body text.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "System Data File Access")
            ' OpenDatabase threw before its result could be assigned, so vDb still refers to the
            ' connection that was closed before the Try. This exit does not reopen it.
            Exit Sub
        End Try

        ' This box covers two tables, PASSWD and GRLAYOUT.
        If ChkPassWd.Checked = True Then

            ' The label is set before the bar is reset and before the open. The caption therefore
            ' shows which table is next even when OpenExcFile returns False and the block does
            ' nothing more.
            LblMsg.Text = "Packing User File"
            LblMsg.Refresh()
            ' Step is about 100 divided by the number of indexes the table gets. Value goes back
            ' to 0, so the bar tracks one table at a time. PASSWD gets two indexes, 100 / 2 = 50.
            ' The steps after opening, after the first index and after closing would give 50, 100
            ' and 150. PerformStep never lets Value exceed Maximum.
            PBar.Step = 50
            PBar.Value = 0
            ' PBar.Text holds this table's caption until the next block assigns its own. Nothing
            ' in the handler clears it at the end of the run.
            PBar.Text = "User File"
            ' OpenExcFile must return True before anything touches TTable, because every
            ' CreateIndex, Post and Close below goes through TTable. A False result skips that
            ' table's indexes and its UpDateIndDate. The run then moves on to the next table
            ' without any message.
            If OpenExcFile("PASSWD") = True Then
                ' The first PerformStep comes right after a successful open and before
                ' IndexExists. A table that opens moves the bar by one step before any index is
                ' built.
                PBar.PerformStep()
                LblMsg.Text = "Indexing User Index File 1"
                LblMsg.Refresh()
                ' IndexExists runs once per table, after the table is open and before its first
                ' CreateIndex. Every block below keeps that order.
                IndexExists()
                ' In each CreateIndex call, the first string is the index name and the second is
                ' the key expression. A semicolon separates the columns of a compound key, and
                ' DESC(column) sorts that one column in descending order. The two False arguments
                ' make the index neither primary nor unique, so repeated key values do not stop
                ' the build.
                TTable.CreateIndex("LOGINID", "LOGINID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing User Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("USERNAME", "USERNAME", False, False)
                ' Post comes after the second CreateIndex and before Close, so both PASSWD indexes
                ' are built before anything is posted or the table is released.
                TTable.Post()
                TTable.Close()
                ' UpDateIndDate is called only after Close, once the table is released, and only
                ' for the tables that have such a call. GRLAYOUT below, for example, has none.
                UpDateIndDate("PASSWD")
                ' This third PerformStep follows UpDateIndDate, so the bar takes its last step
                ' only after the date has been recorded.
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Layouts File"
            LblMsg.Refresh()
            ' GRLAYOUT gets a single index, so Step is 100 and the first PerformStep after the
            ' open already fills the bar. The second one, after Close, adds nothing.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Grid Layout File"
            ' GRLAYOUT is tried even when PASSWD failed to open, because the two If blocks inside
            ' this group do not depend on each other.
            If OpenExcFile("GRLAYOUT") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Grid Layout Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' Entries sort by USERID and then, within one user, by GRIDNAME.
                TTable.CreateIndex("GRLAYOUT_USERGR", "USERID;GRIDNAME", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

        End If

        ' This box covers CASH and FEES.
        If ChkCash.Checked = True Then

            LblMsg.Text = "Packing A/R Transactions Receipt File"
            LblMsg.Refresh()
            ' Four CASH indexes, 100 / 4 = 25. Value reaches 25, 50, 75 and 100 over the first
            ' four steps, so the bar is already at 100 as the last index starts. The step after
            ' Close would be 125.
            PBar.Step = 25
            PBar.Value = 0
            PBar.Text = "A/R Transactions Receipt"
            ' With Step 25, the CASH block makes five PerformStep calls: after the open and after
            ' each of the first three indexes (25, 50, 75, 100), then after UpDateIndDate. No step
            ' falls between the fourth index and Post.
            If OpenExcFile("CASH") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/R Transactions Receipt Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' CASH_CUSTID keys on CUST_ID alone. It groups receipts by customer, and the key
                ' gives no further order within one customer.
                TTable.CreateIndex("CASH_CUSTID", "CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/R Transactions Receipt Index File 2"
                LblMsg.Refresh()
                ' Receipts sort by date, then by customer within one date, then by payment type.
                TTable.CreateIndex("CASH_TRANSDATE", "TRANSDATE;CUST_ID;PAYTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/R Transactions Receipt Index File 3"
                LblMsg.Refresh()
                ' TRANSNO alone. CASH_PAYTYPE below is likewise a one-column key.
                TTable.CreateIndex("CASH_TRANSNO", "TRANSNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/R Transactions Receipt Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("CASH_PAYTYPE", "PAYTYPE", False, False)
                TTable.Post()
                TTable.Close()
                ' The string passed here matches the table name given to OpenExcFile for this
                ' block.
                UpDateIndDate("CASH")
                PBar.PerformStep()
            End If

            LblMsg.Text = "Credit Card Processing Fees File"
            LblMsg.Refresh()
            ' Five FEES indexes, 100 / 5 = 20. Six PerformStep calls give 20, 40, up to 120.
            PBar.Step = 20
            PBar.Value = 0
            PBar.Text = "Credit Card Processing Fees"
            ' FEES is tried whether or not CASH opened, because each table has its own If.
            If OpenExcFile("FEES") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Credit Card Processing Fees Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' Customer first, then transaction type, then date. FEES_VTT below has the same
                ' shape with VENDOR in the lead.
                TTable.CreateIndex("FEES_CTT", "CUST_ID;TRANSTYPE;TRANSDATE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Credit Card Processing Fees Index File 2"
                LblMsg.Refresh()
                ' PAYTYPE alone. Of the two keys after it, FEES_TRANSDATE leads with TRANSDATE and
                ' breaks ties with TRANSTYPE, while FEES_TRANSTYPE_TRANSNO starts from the type
                ' and orders one type's rows by TRANSNO.
                TTable.CreateIndex("FEES_PAYTYPE", "PAYTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Credit Card Processing Fees Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("FEES_TRANSDATE", "TRANSDATE;TRANSTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Credit Card Processing Fees Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("FEES_TRANSTYPE_TRANSNO", "TRANSTYPE;TRANSNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Credit Card Processing Fees Index File 5"
                LblMsg.Refresh()
                TTable.CreateIndex("FEES_VTT", "VENDOR;TRANSTYPE;TRANSDATE", False, False)
                TTable.Post()
                ' FEES has no UpDateIndDate call, unlike CASH in the same group, so after Close
                ' the block goes straight to its last PerformStep.
                TTable.Close()
                PBar.PerformStep()
            End If

        End If

        ' This box covers seventeen tables, from CUSTOMER through LETTERS. One tick rebuilds all
        ' of them in the order shown.
        If ChkCustomer.Checked = True Then

            ' CUSTOMER is the first of the seventeen tables in this box. The tables after it run
            ' one after another whether or not CUSTOMER itself opened.
            LblMsg.Text = "Packing Customer File"
            LblMsg.Refresh()
            ' Six CUSTOMER indexes, 100 / 6 ≈ 16.7, taken as 17. Value reaches 102 after the fifth
            ' index, so the bar is full before the sixth index starts.
            PBar.Step = 17
            PBar.Value = 0
            PBar.Text = "Customer File"
            If OpenExcFile("CUSTOMER") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' COMPANY alone, so customers sort by that column, and the key gives no order
                ' among rows that share one COMPANY value.
                TTable.CreateIndex("CUSTOMER_COMPANY", "COMPANY", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Index File 2"
                LblMsg.Refresh()
                ' Several other tables in this run pair CUST_ID with further columns, but in this
                ' index it is the whole key.
                TTable.CreateIndex("CUSTOMER_CUSTID", "CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Index File 3"
                LblMsg.Refresh()
                ' Within one PHONE value, rows sort by CUST_ID, so customers that share a number
                ' sit next to each other.
                TTable.CreateIndex("CUSTOMER_PHCUST", "PHONE;CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Index File 4"
                LblMsg.Refresh()
                ' CUSTOMER_PHONE keys on PHONE alone, beside CUSTOMER_PHCUST above, which adds
                ' CUST_ID after it.
                TTable.CreateIndex("CUSTOMER_PHONE", "PHONE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Index File 5"
                LblMsg.Refresh()
                ' This has the same shape as CUSTOMER_PHCUST with CELLNO in the lead, so customers
                ' that share a cell number sort by CUST_ID.
                TTable.CreateIndex("CUSTOMER_CELLNO", "CELLNO;CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Index File 6"
                LblMsg.Refresh()
                TTable.CreateIndex("CUSTOMER_CELLPROVIDER", "CELLPROVIDER", False, False)
                ' Unlike CASH, this block also steps after its last index. CUSTOMER makes eight
                ' PerformStep calls in all: after the open, after each of the six indexes, and
                ' after UpDateIndDate.
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                UpDateIndDate("CUSTOMER")
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Customer Credit Card File"
            LblMsg.Refresh()
            ' Four CCNUM indexes at 25 each. The calls after the open and after the first three
            ' indexes give 25, 50, 75 and 100. The call after Close would give 125, and no step
            ' follows the fourth index.
            PBar.Step = 25
            PBar.Value = 0
            PBar.Text = "Customer Credit Card File"
            If OpenExcFile("CCNUM") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Credit Card Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' The card number leads. Rows with the same CCNUMBER then sort by PAYTYPE and
                ' CUST_ID.
                TTable.CreateIndex("CCNUM_CCNUMBER", "CCNUMBER;PAYTYPE;CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Credit Card Index File 2"
                LblMsg.Refresh()
                ' Each customer's cards are grouped together, then ordered by PAYTYPE within one
                ' customer.
                TTable.CreateIndex("CCNUM_CUSTID", "CUST_ID;PAYTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Index Credit Card File 3"
                LblMsg.Refresh()
                ' CCID alone. CCNUM_PAYTYPE below is likewise a one-column key.
                TTable.CreateIndex("CCNUM_CCID", "CCID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Credit Card Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("CCNUM_PAYTYPE", "PAYTYPE", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Collection Letters File"
            LblMsg.Refresh()
            ' Two COLLET indexes at 50 each. There are four PerformStep calls: after the open
            ' (50), after each index (100, 150) and after Close (200). The bar is full once the
            ' first index is built.
            PBar.Step = 50
            PBar.Value = 0
            PBar.Text = "Customer Collection Letters File"
            If OpenExcFile("COLLET") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Collection Letters Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' Collection letter rows are grouped by CUST_ID. COLLET_COLLNUM below keys on
                ' COLLNUM alone.
                TTable.CreateIndex("COLLET_CUSTID", "CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Collection Letters Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("COLLET_COLLNUM", "COLLNUM", False, False)
                PBar.PerformStep()
                TTable.Close()
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Decal Expiry File"
            LblMsg.Refresh()
            ' DECAL has the same two-index layout as COLLET: Step 50, four PerformStep calls, and
            ' a full bar after the first index.
            PBar.Step = 50
            PBar.Value = 0
            PBar.Text = "Customer Decal Expiry File"
            If OpenExcFile("DECAL") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Decal Expiry Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' A customer's rows are grouped first, ordered by MVDATE, then by UNITNO within
                ' one date.
                TTable.CreateIndex("DECAL_CUSTID", "CUST_ID;MVDATE;UNITNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Decal Expiry Index File 2"
                LblMsg.Refresh()
                ' TRUCKID alone. Rows sort by truck, with no customer column in the key.
                TTable.CreateIndex("DECAL_TRUCKID", "TRUCKID", False, False)
                PBar.PerformStep()
                TTable.Close()
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Customer Credit App File"
            LblMsg.Refresh()
            ' CUSTAPP has a single index, so Step 100 fills the bar on the first of its three
            ' PerformStep calls.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Customer Credit Application File"
            If OpenExcFile("CUSTAPP") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Credit Application Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' CUST_ID is the whole key of the single CUSTAPP index.
                TTable.CreateIndex("CUSTAPP_CUSTID", "CUST_ID", False, False)
                PBar.PerformStep()
                TTable.Close()
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Customer Truck File"
            LblMsg.Refresh()
            ' Eight TRUCK indexes, 100 / 8 = 12.5, taken as 12. Nine PerformStep calls give 12,
            ' 24, up to 108.
            PBar.Step = 12
            PBar.Value = 0
            PBar.Text = "Customer Truck File"
            If OpenExcFile("TRUCK") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' DESC reverses only INVDATE. Rows with the same REGNO and CUST_ID come newest
                ' INVDATE first, while REGNO and CUST_ID stay ascending. The SIXID, VEH_ID,
                ' PLATENO and UNITNO indexes below follow the same pattern.
                TTable.CreateIndex("TRUCK_REGNO", "REGNO;CUST_ID;DESC(INVDATE)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Index File 2"
                LblMsg.Refresh()
                ' MVDATE, then CUST_ID. There is no DESC part, so both columns stay ascending.
                TTable.CreateIndex("TRUCK_MVDATE", "MVDATE;CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("TRUCK_SIXID", "SIXID;CUST_ID;DESC(INVDATE)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("TRUCK_VEHID", "VEH_ID;CUST_ID;DESC(INVDATE)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Index File 5"
                LblMsg.Refresh()
                TTable.CreateIndex("TRUCK_PLATENO", "PLATENO;CUST_ID;DESC(INVDATE)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Index File 6"
                LblMsg.Refresh()
                TTable.CreateIndex("TRUCK_UNITNO", "UNITNO;CUST_ID;DESC(INVDATE)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Index File 7"
                LblMsg.Refresh()
                ' TRUCKID alone. TRUCK_CUSTID after it is likewise a one-column key.
                TTable.CreateIndex("TRUCK_TRUCKID", "TRUCKID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Index File 8"
                LblMsg.Refresh()
                TTable.CreateIndex("TRUCK_CUSTID", "CUST_ID", False, False)
                TTable.Post()
                TTable.Close()
                ' TRUCK is one of the tables whose indexing date is recorded. As in the other
                ' blocks, the call comes after Close.
                UpDateIndDate("TRUCK")
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Customer Truck Image File"
            LblMsg.Refresh()
            ' TRDOC keeps the Step of 12 used for TRUCK but has only three indexes. Its four
            ' PerformStep calls give 12, 24, 36 and 48, so Value ends this block at 48.
            PBar.Step = 12
            PBar.Value = 0
            PBar.Text = "Customer Truck Image File"
            If OpenExcFile("TRDOC") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Image Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' DOCID alone comes first, then TRUCKID alone, then the compound TRUCKID;DOCDATE
                ' key.
                TTable.CreateIndex("TRDOC_DOCID", "DOCID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Image Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("TRDOC_TRUCKID", "TRUCKID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Truck Image Index File 3"
                LblMsg.Refresh()
                ' TRUCKID leads and DOCDATE follows, so one truck's documents run in date order.
                TTable.CreateIndex("TRDOC_DOCDATE", "TRUCKID;DOCDATE", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Customer Decal File"
            LblMsg.Refresh()
            ' Twelve DECINV indexes, 100 / 12 ≈ 8.3, taken as 8. Thirteen PerformStep calls give
            ' 8, 16, up to 104.
            PBar.Step = 8
            PBar.Value = 0
            PBar.Text = "Customer Decal File"
            If OpenExcFile("DECINV") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' Motor-vehicle date leads, then customer, then decal within one customer.
                TTable.CreateIndex("DECINV_MVDATE", "MVDATE;CUST_ID;DECAL", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 2"
                LblMsg.Refresh()
                ' SIXID, VEH_ID, PLATENO and UNITNO each lead one DECINV index, with CUST_ID as
                ' the tie-breaker. These keys mirror the TRUCK keys but have no DESC(INVDATE)
                ' part.
                TTable.CreateIndex("DECINV_SIXID", "SIXID;CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("DECINV_VEHID", "VEH_ID;CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("DECINV_PLATENO", "PLATENO;CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 5"
                LblMsg.Refresh()
                TTable.CreateIndex("DECINV_UNITNO", "UNITNO;CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 6"
                LblMsg.Refresh()
                ' From here, TRUCKID, CUST_ID, EMP_ID and DECAL each form a one-column key in four
                ' successive calls.
                TTable.CreateIndex("DECINV_TRUCKID", "TRUCKID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 7"
                LblMsg.Refresh()
                TTable.CreateIndex("DECINV_CUSTID", "CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 8"
                LblMsg.Refresh()
                TTable.CreateIndex("DECINV_EMPID", "EMP_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 9"
                LblMsg.Refresh()
                TTable.CreateIndex("DECINV_DECAL", "DECAL", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 10"
                LblMsg.Refresh()
                ' ORDERNUM leads, so the decals under one order number sort by DECAL.
                TTable.CreateIndex("DECINV_ORDERNUM", "ORDERNUM;DECAL", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 11"
                LblMsg.Refresh()
                ' INSDATE leads. DECAL and CUST_ID separate rows that share the same date.
                TTable.CreateIndex("DECINV_INSDATE", "INSDATE;DECAL;CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Decal Index File 12"
                LblMsg.Refresh()
                ' PAYID alone is the twelfth and last DECINV key. No PerformStep comes between it
                ' and Post.
                TTable.CreateIndex("DECINV_PAYID", "PAYID", False, False)
                TTable.Post()
                TTable.Close()
                ' DECINV's indexing date is recorded here. DECPURCH, the next table, has no such
                ' call.
                UpDateIndDate("DECINV")
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Decal Purchase File"
            LblMsg.Refresh()
            ' Three DECPURCH indexes at 33. The calls after the open and after each index give 33,
            ' 66, 99 and 132, so the bar fills on the step after the third index. The step after
            ' Close adds nothing.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "Customer Decal Purchase File"
            If OpenExcFile("DECPURCH") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Decal Purchase Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' FROMDECAL and TODECAL are indexed separately, each as a one-column key.
                TTable.CreateIndex("DECPURCH_FROMDECAL", "FROMDECAL", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Decal Purchase Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("DECPURCH_TODECAL", "TODECAL", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Decal Purchase Index File 3"
                LblMsg.Refresh()
                ' ORDERNUM alone. A PerformStep follows even this last index, and another follows
                ' Close.
                TTable.CreateIndex("DECPURCH_ORDERNUM", "ORDERNUM", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Truck Owners File"
            LblMsg.Refresh()
            ' Five TROWN indexes at 20. There are seven PerformStep calls: after the open (20),
            ' after each of the first four indexes (40, 60, 80, 100), then after the fifth index
            ' and after Close. The last two add nothing.
            PBar.Step = 20
            PBar.Value = 0
            PBar.Text = "Truck Owners File"
            If OpenExcFile("TROWN") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Truck Owners Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' TROWNID and TRUCKID each form a one-column key before the three compound date
                ' and customer keys.
                TTable.CreateIndex("TROWN_TROWNID", "TROWNID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Truck Owners Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("TROWN_TRUCKID", "TRUCKID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Truck Owners Index File 3"
                LblMsg.Refresh()
                ' TROWN_FROMDATE and TROWN_TODATE share one shape: the date leads, then TRUCKID
                ' and TROWNID break ties.
                TTable.CreateIndex("TROWN_FROMDATE", "FROMDATE;TRUCKID;TROWNID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Truck Owners Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("TROWN_TODATE", "TODATE;TRUCKID;TROWNID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Truck Owners Index File 5"
                LblMsg.Refresh()
                ' CUST_ID leads here, so each customer's ownership rows run by TODATE, then truck,
                ' then owner record.
                TTable.CreateIndex("TROWN_CUSTID", "CUST_ID;TODATE;TRUCKID;TROWNID", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Truck Maintenance Schedule File"
            LblMsg.Refresh()
            ' Three MAINTSCH indexes at 33, traced as for DECPURCH: 33, 66 and 99, then 132 after
            ' the third index, and one more step after Close.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "Truck Maintenance Schedule File"
            If OpenExcFile("MAINTSCH") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Truck Maintenance Schedule Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' MAINTID alone, then TRUCKID alone, before the compound schedule-date key.
                TTable.CreateIndex("MAINTSCH_MAINTID", "MAINTID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Truck Maintenance Schedule Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("MAINTSCH_TRUCKID", "TRUCKID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Truck Maintenance Schedule Index File 3"
                LblMsg.Refresh()
                ' Schedule date leads, so entries for one date sort by truck and then by MAINTID.
                TTable.CreateIndex("MAINTSCH_SCHDATE", "SCHDATE;TRUCKID;MAINTID", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If


            LblMsg.Text = "Appointments File"
            LblMsg.Refresh()
            ' Four SCHED indexes at 25. The open and the first three indexes give 25, 50, 75 and
            ' 100. The fourth index and Close would give 125 and 150.
            PBar.Step = 25
            PBar.Value = 0
            PBar.Text = "Appointments File"
            If OpenExcFile("SCHED") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Appointments Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' APPOINTMENTID alone, then CUST_ID alone.
                TTable.CreateIndex("SCHED_APPOINTMENTID", "APPOINTMENTID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Appointments Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("SCHED_CUSTID", "CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Appointments Index File 3"
                LblMsg.Refresh()
                ' Appointments sort by start date, then customer, then unit number within one
                ' customer.
                TTable.CreateIndex("SCHED_STARTDATE", "STARTDATE;CUST_ID;UNITNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Appointments Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("SCHED_TRUCKID", "UNITNO", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Vehicle Make File"
            LblMsg.Refresh()
            ' TRMAKE has a single index, so Step 100 fills the bar on the first of its three
            ' PerformStep calls.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Vehicle Make File"
            If OpenExcFile("TRMAKE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Vehicle Make Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' MAKE is the only TRMAKE key.
                TTable.CreateIndex("TRMAKE_MAKE", "MAKE", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            ' No status text is set before this open. Until OpenExcFile returns True, the label
            ' still shows the last TRMAKE message.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Cell Provider File"
            If OpenExcFile("CELLPROV") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Cell Provider Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' CELLPROVIDER is also the column that CUSTOMER_CELLPROVIDER indexes in the
                ' CUSTOMER table.
                TTable.CreateIndex("CELLPROV_CELLPROVIDER", "CELLPROVIDER", False, False)
                PBar.PerformStep()
                ' No PerformStep follows Close in this block. The bar has taken two steps of 100
                ' and stays full.
                TTable.Close()
            End If

            ' TXTMSG follows the same pattern as CELLPROV: no status text before the open, Step
            ' 100, and two PerformStep calls in all.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "SMS Messages File"
            If OpenExcFile("TXTMSG") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing SMS Messages File Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' TXTMSGCODE is the only TXTMSG key.
                TTable.CreateIndex("TXTMSG_TXTMSGCODE", "TXTMSGCODE", False, False)
                PBar.PerformStep()
                TTable.Close()
            End If

            LblMsg.Text = "Packing Customer Messages File"
            LblMsg.Refresh()
            ' Three CUSTMSG indexes at 33. The open and the first two indexes give 33, 66 and 99,
            ' the third index gives 132, and one last step follows Close.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "Customer Messages File"
            If OpenExcFile("CUSTMSG") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Messages Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' Each customer's messages run in MSGDATE order.
                TTable.CreateIndex("CUSTMSG_CUSTID", "CUST_ID;MSGDATE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Messages Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("CUSTMSG_CUSTDATE", "CUST_ID;MSGDATE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Customer Messages Index File 3"
                LblMsg.Refresh()
                ' CUSTMSGID alone is the third CUSTMSG key.
                TTable.CreateIndex("CUSTMSG_CUSTMSGID", "CUSTMSGID", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            LblMsg.Text = "Packing Letters/Documents File"
            LblMsg.Refresh()
            ' Two LETTERS indexes at 50. The open gives 50 and the first index 100. Two more steps
            ' follow the second index and Close.
            PBar.Step = 50
            PBar.Value = 0
            PBar.Text = "Letters/Documents File"
            If OpenExcFile("LETTERS") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Letters/Documents Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' LETTERID and LETTERNAME each form a one-column key.
                TTable.CreateIndex("LETTERS_LETTERID", "LETTERID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Letters/Documents Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("LETTERS_LETTERNAME", "LETTERNAME", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

        End If

        ' This box covers only CASHCUST. No status text is set before the open, so until it
        ' succeeds the label shows whatever the previous block left.
        If ChkCashCust.Checked = True Then

            ' Three CASHCUST indexes at 33. The open gives 33, the first two indexes 66 and 99,
            ' and UpDateIndDate 132. No step comes after the third index.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "Cash Customer File"
            If OpenExcFile("CASHCUST") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Cash Customer Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' COMPID, PHONE and COMPANY each form a one-column key.
                TTable.CreateIndex("CASHCUST_COMPID", "COMPID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Cash Customer Index File 2"
                TTable.CreateIndex("CASHCUST_PHONE", "PHONE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Cash Customer Index File 3"
                TTable.CreateIndex("CASHCUST_COMPANY", "COMPANY", False, False)
                LblMsg.Refresh()
                TTable.Post()
                TTable.Close()
                UpDateIndDate("CASHCUST")
                PBar.PerformStep()
            End If

        End If

        ' This box covers DEPOSIT and INTEREST. INTEREST is tried whether or not DEPOSIT opened.
        If ChkDeposit.Checked = True Then

            ' Three DEPOSIT indexes at 33. The open and the first two indexes give 33, 66 and 99,
            ' and UpDateIndDate gives 132.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "Deposits File"
            If OpenExcFile("DEPOSIT") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Over payments (Deposits) Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' ZEROBAL follows CUST_ID, so each customer's deposits are grouped by their
                ' ZEROBAL value.
                TTable.CreateIndex("DEPOSIT_CUSTID", "CUST_ID;ZEROBAL", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Over payments (Deposits) Index File 2"
                LblMsg.Refresh()
                ' DEPID and PAYTYPE each form a one-column key.
                TTable.CreateIndex("DEPOSIT_DEPID", "DEPID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Over payments (Deposits) Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("DEPOSIT_PAYTYPE", "PAYTYPE", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("DEPOSIT")
                PBar.PerformStep()
            End If

            ' Two INTEREST indexes at 50. The open gives 50, the first index 100, and
            ' UpDateIndDate 150.
            PBar.Step = 50
            PBar.Value = 0
            PBar.Text = "Interest Charges File"
            If OpenExcFile("INTEREST") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Interest Charges Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' INTID alone, then INVOICE alone.
                TTable.CreateIndex("INTEREST_INTID", "INTID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Interest Charges Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("INTEREST_INVOICE", "INVOICE", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("INTEREST")
                PBar.PerformStep()
            End If

        End If


        ' This box covers only ESTIMATE. No status text is set before the open.
        If ChkEstimate.Checked = True Then
            ' Six ESTIMATE indexes at 17. The open and the first five indexes give 17, 34, 51, 68,
            ' 85 and 102, so the bar fills before the sixth index. One more step follows
            ' UpDateIndDate.
            PBar.Step = 17
            PBar.Value = 0
            PBar.Text = "Estimates Header File"
            If OpenExcFile("ESTIMATE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates Header Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' COMPANY leads. CUST_ID separates companies that share a name, and ESTNUM orders
                ' one customer's estimates.
                TTable.CreateIndex("ESTIMATE_COMPANY", "COMPANY;CUST_ID;ESTNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates Header Index File 2"
                LblMsg.Refresh()
                ' Each customer's estimates run in ESTNUM order. ESTIMATE_ESTNUM below keys on
                ' ESTNUM alone.
                TTable.CreateIndex("ESTIMATE_CUSTEST", "CUST_ID;ESTNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates Header Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("ESTIMATE_ESTNUM", "ESTNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates Header Index File 4"
                LblMsg.Refresh()
                ' This has the same shape as ESTIMATE_COMPANY with PHONE in the lead.
                TTable.CreateIndex("ESTIMATE_PHONE", "PHONE;CUST_ID;ESTNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates Header Index File 5"
                LblMsg.Refresh()
                ' INVOICE leads, then CUST_ID and ESTNUM among rows that share one invoice value.
                TTable.CreateIndex("ESTIMATE_INVOICE", "INVOICE;CUST_ID;ESTNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates Header Index File 6"
                LblMsg.Refresh()
                ' TRUCKID, then ESTNUM, so one truck's estimates run in estimate-number order.
                TTable.CreateIndex("ESTIMATE_TRUCKID", "TRUCKID;ESTNUM", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("ESTIMATE")
                PBar.PerformStep()
            End If
        End If

        ' This box covers INVOICE, INVNOTE, GCODE and SUBLET.
        If ChkInvoice.Checked = True Then

            ' Twenty-one INVOICE indexes, 100 / 21 ≈ 4.8, rounded to 5. Value reaches 100 once the
            ' nineteenth index is built, so the bar is full for the last two.
            PBar.Step = 5
            PBar.Value = 0
            PBar.Text = "Invoice Header"
            If OpenExcFile("INVOICE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' Invoices sort by COMPANY, then CUST_ID, then invoice number. ESTIMATE_COMPANY
                ' above has the same shape.
                TTable.CreateIndex("INVOICE_COMPANY", "COMPANY;CUST_ID;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 2"
                LblMsg.Refresh()
                ' This key starts with INVDATE, so it orders invoices by date first, with CUST_ID
                ' and INVOICE breaking ties within one date.
                TTable.CreateIndex("INVOICE_CUSTDATE", "INVDATE;CUST_ID;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 3"
                LblMsg.Refresh()
                ' Each customer's invoices run in INVOICE order.
                TTable.CreateIndex("INVOICE_CUSTINV", "CUST_ID;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 4"
                LblMsg.Refresh()
                ' BADDEBT leads, so rows with the same BADDEBT value sort together, then by
                ' ASOFBD, customer and invoice. INVOICE_PAIDBD below puts BDPAID in second place
                ' instead.
                TTable.CreateIndex("INVOICE_FROMBD", "BADDEBT;ASOFBD;CUST_ID;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 5"
                LblMsg.Refresh()
                ' INVOICE alone is the fifth of the twenty-one INVOICE keys.
                TTable.CreateIndex("INVOICE_INVOICE", "INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 6"
                LblMsg.Refresh()
                TTable.CreateIndex("INVOICE_PAIDBD", "BADDEBT;BDPAID;CUST_ID;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 7"
                LblMsg.Refresh()
                ' PHONE leads, then customer, then invoice, the same shape as ESTIMATE_PHONE.
                TTable.CreateIndex("INVOICE_PHONE", "PHONE;CUST_ID;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 8"
                LblMsg.Refresh()
                ' STATUS leads, so invoices that share one STATUS value sort together, then by
                ' customer and invoice number.
                TTable.CreateIndex("INVOICE_STATUS", "STATUS;CUST_ID;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 9"
                LblMsg.Refresh()
                ' TRUCKID, then INVOICE, so one truck's invoices run in invoice-number order.
                TTable.CreateIndex("INVOICE_TRUCKID", "TRUCKID;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 10"
                LblMsg.Refresh()
                ' ORDERNUM alone. Besides INVOICE_INVOICE, the one-column INVOICE keys are this
                ' one, INVOICE_LEINID and INVOICE_USERWO.
                TTable.CreateIndex("INVOICE_ORDERNUM", "ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 11"
                LblMsg.Refresh()
                ' Each customer's invoices run by DUEDATE, with INVOICE breaking ties on one date.
                TTable.CreateIndex("INVOICE_CUSTDUE", "CUST_ID;DUEDATE;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 12"
                LblMsg.Refresh()
                ' UNITNO, then INVOICE. INVOICE_UNITCUST below puts CUST_ID in front of UNITNO.
                TTable.CreateIndex("INVOICE_UNITNO", "UNITNO;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 13"
                LblMsg.Refresh()
                ' DESC(INVOICE) puts the highest invoice number first for each PLATENO. The REGNO,
                ' SIXID and VEH_ID indexes below use the same order.
                TTable.CreateIndex("INVOICE_PLATENO", "PLATENO;DESC(INVOICE)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 14"
                LblMsg.Refresh()
                TTable.CreateIndex("INVOICE_REGNO", "REGNO;DESC(INVOICE)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 15"
                LblMsg.Refresh()
                TTable.CreateIndex("INVOICE_SIXID", "SIXID;DESC(INVOICE)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 16"
                LblMsg.Refresh()
                TTable.CreateIndex("INVOICE_VEHID", "VEH_ID;DESC(INVOICE)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 17"
                LblMsg.Refresh()
                ' Customer first, then unit, then date, then invoice: the full history of one
                ' customer's unit in date order.
                TTable.CreateIndex("INVOICE_UNITCUST", "CUST_ID;UNITNO;INVDATE;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 18"
                LblMsg.Refresh()
                TTable.CreateIndex("INVOICE_LEINID", "LEINID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 19"
                LblMsg.Refresh()
                ' GLCODE, then INVOICE. The next call builds ENGINESERIAL, then INVOICE. Both keys
                ' are fully ascending.
                TTable.CreateIndex("INVOICE_GLCODE", "GLCODE;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 20"
                LblMsg.Refresh()
                TTable.CreateIndex("INVOICE_ENGINESERIAL", "ENGINESERIAL;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Header Index File 21"
                LblMsg.Refresh()
                ' USERWO is the twenty-first index. No PerformStep comes between it and Post.
                TTable.CreateIndex("INVOICE_USERWO", "USERWO", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("INVOICE")
                ' This step after UpDateIndDate is the twenty-second PerformStep call of the
                ' block: one after the open, twenty after the first twenty indexes, and this one.
                ' With Step 5, the bar was already full after the nineteenth index.
                PBar.PerformStep()
            End If

            ' INVNOTE has a single index. With Step 100 the bar is full after the open, and the
            ' second call, after UpDateIndDate, adds nothing.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Invoice Notes"
            If OpenExcFile("INVNOTE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Notes Index File 1"
                LblMsg.Refresh()
                IndexExists()
                TTable.CreateIndex("INVNOTE_INVOICE", "INVOICE", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("INVNOTE")
                PBar.PerformStep()
            End If

            ' GCODE follows the same single-index pattern as INVNOTE, with two PerformStep calls.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Invoice GL Code"
            If OpenExcFile("GCODE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice GL Codes Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' GLCODE alone, the same column that INVOICE_GLCODE puts in the lead for INVOICE.
                TTable.CreateIndex("GCODE_GLCODE", "GLCODE", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("GLCODE")
                PBar.PerformStep()
            End If

            ' Four SUBLET indexes at 25. The open and the first three indexes give 25, 50, 75 and
            ' 100, and the call after Close would give 125.
            PBar.Step = 25
            PBar.Value = 0
            PBar.Text = "Invoice Sublet"
            If OpenExcFile("SUBLET") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Sublet Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' INVOICE alone, so one invoice's sublets sort together.
                TTable.CreateIndex("SUBLET_INVOICE", "INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Sublet Index File 2"
                LblMsg.Refresh()
                ' Vendor leads, then sublet date, then invoice. SUBLET_SUBDATE below reverses the
                ' first two.
                TTable.CreateIndex("SUBLET_VENDOR", "VENDOR;SUBDATE;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Sublet Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("SUBLET_SUBDATE", "SUBDATE;VENDOR", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Sublet Index File 4"
                LblMsg.Refresh()
                ' SUBLETNO alone is the last SUBLET key. No step comes between it and Post.
                TTable.CreateIndex("SUBLET_SUBLETNO", "SUBLETNO", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

        End If

        ' This box covers only ESTLAB.
        If ChkEstLab.Checked = True Then

            ' Three ESTLAB indexes at 33. The open and the first two indexes give 33, 66 and 99,
            ' and UpDateIndDate gives 132.
            PBar.Step = 33
            PBar.Value = 0
            ' RetIsItUS chooses the Labor or Labour spelling for each caption in this group and in
            ' the other labour groups. IIf returns Object, hence the CStr. Both arguments are
            ' string literals, so IIf evaluating both of them has no side effect.
            PBar.Text = "Estimates " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " File"
            If OpenExcFile("ESTLAB") = True Then
                PBar.PerformStep()
                ' RetIsItUS is called afresh for each caption, so each line picks its spelling at
                ' the moment it runs.
                LblMsg.Text = "Indexing Estimates " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' DETID, ESTNUM and LABNO each form a one-column key.
                TTable.CreateIndex("ESTLAB_DETID", "DETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("ESTLAB_ESTNUM", "ESTNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("ESTLAB_LABNO", "LABNO", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("ESTLAB")
                PBar.PerformStep()
            End If

        End If


        ' This box covers only ESTPART. It has the same layout as ESTLAB, with PARTNO in place of
        ' LABNO.
        If ChkEstPart.Checked = True Then
            ' Same trace as ESTLAB: 33, 66 and 99 after the open and the first two indexes, then
            ' 132 after UpDateIndDate.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "Estimates Parts File"
            If OpenExcFile("ESTPART") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates Parts Index File 1"
                LblMsg.Refresh()
                IndexExists()
                TTable.CreateIndex("ESTPART_DETID", "DETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates Parts Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("ESTPART_ESTNUM", "ESTNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Estimates Parts Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("ESTPART_PARTNO", "PARTNO", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("ESTPART")
                PBar.PerformStep()
            End If

        End If

        ' This box covers only INADJ.
        If ChkInAdj.Checked = True Then
            ' Nine INADJ indexes, 100 / 9 ≈ 11.1, taken as 11. Ten PerformStep calls give 11, 22,
            ' up to 110.
            PBar.Step = 11
            PBar.Value = 0
            PBar.Text = "Parts Inventory Adjustments"
            If OpenExcFile("INADJ") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Adjustments Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' ADJID alone. PAYABLEDET_ADJID and COREADJ_ADJID index the same column in their
                ' tables.
                TTable.CreateIndex("INADJ_ADJID", "ADJID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Adjustments Index File 2"
                LblMsg.Refresh()
                ' INADJ_PARTDV and INADJ_VENDPV cover the same three columns. One starts from
                ' PARTNO, the other from VENDOR.
                TTable.CreateIndex("INADJ_PARTDV", "PARTNO;DATEREC;VENDOR", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Adjustments Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("INADJ_VENDPV", "VENDOR;PARTNO;DATEREC", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Adjustments Index File 4"
                LblMsg.Refresh()
                ' PONUM here and PODETID in the next call each form a one-column key.
                TTable.CreateIndex("INADJ_PONUM", "PONUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Adjustments Index File 5"
                LblMsg.Refresh()
                TTable.CreateIndex("INADJ_PODETID", "PODETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Adjustments Index File 6"
                LblMsg.Refresh()
                ' Within one vendor, rows sort by PAYABLEINVOICE and then by PAYABLEPOSTED.
                TTable.CreateIndex("INADJ_VENPAYABLEINVOICE", "VENDOR;PAYABLEINVOICE;PAYABLEPOSTED", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Adjustments Index File 7"
                LblMsg.Refresh()
                ' PAYABLEPOSTED leads, then PAYINVBLANK among rows that share one posted value.
                TTable.CreateIndex("INADJ_POSTBLANK", "PAYABLEPOSTED;PAYINVBLANK", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Adjustments Index File 8"
                LblMsg.Refresh()
                ' APCODE here and WORDERNUM in the last call each form a one-column key.
                TTable.CreateIndex("INADJ_APCODE", "APCODE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Adjustments Index File 9"
                LblMsg.Refresh()
                TTable.CreateIndex("INADJ_WORDERNUM", "WORDERNUM", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("INADJ")
                PBar.PerformStep()
            End If
        End If


        ' This box covers PO, PODET, POINVWO and POTYPE.
        If ChkPO.Checked = True Then
            ' Seven PO indexes, 100 / 7 ≈ 14.3, taken as 14. Eight PerformStep calls give 14, 28,
            ' up to 112.
            PBar.Step = 14
            PBar.Value = 0
            PBar.Text = "Parts Purchase Orders"
            ' PODET, POINVWO and POTYPE each have their own If, so a failed PO open does not stop
            ' them.
            If OpenExcFile("PO") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' PONUM alone. PO_VENDOR below groups each vendor's orders by PONUM.
                TTable.CreateIndex("PO_PONUM", "PONUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("PO_VENDOR", "VENDOR;PONUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Index File 3"
                LblMsg.Refresh()
                ' COMPLETE leads, then VENDOR among rows that share one COMPLETE value.
                TTable.CreateIndex("PO_COMPLETE", "COMPLETE;VENDOR", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Index File 4"
                LblMsg.Refresh()
                ' Order date, then vendor, then order number.
                TTable.CreateIndex("PO_PODATE", "PODATE;VENDOR;PONUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Index File 5"
                LblMsg.Refresh()
                ' PAYID, TYPECODE and USERPONUM each form a one-column key.
                TTable.CreateIndex("PO_PAYID", "PAYID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Index File 6"
                LblMsg.Refresh()
                TTable.CreateIndex("PO_TYPECODE", "TYPECODE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Index File 7"
                LblMsg.Refresh()
                TTable.CreateIndex("PO_USERPONUM", "USERPONUM", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("PO")
                PBar.PerformStep()
            End If

            ' Eight PODET indexes, 100 / 8 = 12.5, taken as 12. Nine PerformStep calls give 12,
            ' 24, up to 108.
            PBar.Step = 12
            PBar.Value = 0
            PBar.Text = "Parts Purchase Orders Detail"
            If OpenExcFile("PODET") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Detail Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' PODET gets four compound keys over PONUM, VENDOR, PARTNO and COMPLETE, each led
                ' by a different column. Each one suits searches that start from its first column.
                TTable.CreateIndex("PODET_PONUM", "PONUM;VENDOR;PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Detail Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("PODET_VENDOR", "VENDOR;PARTNO;PONUM;COMPLETE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Detail Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("PODET_COMPLETE", "COMPLETE;VENDOR;PARTNO;PONUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Detail Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("PODET_PARTNO", "PARTNO;VENDOR;COMPLETE;PONUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Detail Index File 5"
                LblMsg.Refresh()
                ' PODETID, INVOICE, ORDERNUM and USERPONUM each form a one-column key after the
                ' four compound keys.
                TTable.CreateIndex("PODET_PODETID", "PODETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Detail Index File 6"
                LblMsg.Refresh()
                TTable.CreateIndex("PODET_INVOICE", "INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Detail Index File 7"
                LblMsg.Refresh()
                TTable.CreateIndex("PODET_ORDERNUM", "ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Detail Index File 8"
                LblMsg.Refresh()
                TTable.CreateIndex("PODET_USERPONUM", "USERPONUM", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            ' Three POINVWO indexes at 33, with a step after each one: 33, 66, 99 and 132, then
            ' one more after Close.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "P/O Invoice or Work Order Number Detail"
            If OpenExcFile("POINVWO") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing P/O Invoice or Work Order Number Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' INVOICE, PONUM and WONUM each get a one-column key.
                TTable.CreateIndex("POINVWO_INVOICE", "INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing P/O Invoice or Work Order Number Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("POINVWO_PONUM", "PONUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing P/O Invoice or Work Order Number Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("POINVWO_WONUM", "WONUM", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            ' POTYPE has a single index at Step 100 and two PerformStep calls.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Parts Purchase Orders Type"
            If OpenExcFile("POTYPE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Purchase Orders Type Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' TYPECODE is also the column that PO_TYPECODE indexes in PO.
                TTable.CreateIndex("POTYPE_TYPECODE", "TYPECODE", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If
        End If

        ' This box covers INVLAB and INVCALL.
        If ChkInvLab.Checked = True Then

            ' INVLAB uses a Step of 34 rather than 33. The open gives 34, the first index 68 and
            ' the second index 102, so the bar fills after the second index, and the step after
            ' UpDateIndDate adds nothing.
            PBar.Step = 34
            PBar.Value = 0
            PBar.Text = "Invoice Detail - " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour"))
            If OpenExcFile("INVLAB") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Detail - " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' DETID alone, then INVOICE alone.
                TTable.CreateIndex("INVLAB_DETID", "DETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Detail - " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("INVLAB_INVOICE", "INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Detail - " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Index File 3"
                LblMsg.Refresh()
                ' LABNO leads, so each labour code's rows run in INVDATE order.
                TTable.CreateIndex("INVLAB_LABNO", "LABNO;INVDATE", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("INVLAB")
                PBar.PerformStep()
            End If

            ' Two INVCALL indexes at 50. The open gives 50 and the first index 100. Further steps
            ' follow the second index and Close.
            PBar.Step = 50
            PBar.Value = 0
            PBar.Text = "Invoice Service Calls"
            If OpenExcFile("INVCALL") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Invoice Service Calls Index File 1"
                LblMsg.Refresh()
                IndexExists()
                TTable.CreateIndex("INVCALL_INVCALLID", "INVCALLID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Invoice Service Calls Index File 2"
                LblMsg.Refresh()
                ' Each invoice's service calls run in SERVICEDATE order.
                TTable.CreateIndex("INVCALL_INVOICE", "INVOICE;SERVICEDATE", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

        End If


        ' This box covers only INVPART.
        If ChkInvPart.Checked = True Then
            ' Five INVPART indexes at 20. The open gives 20, and the first four indexes give 40,
            ' 60, 80 and 100, so the bar is full before the fifth index. UpDateIndDate would give
            ' 120.
            PBar.Step = 20
            PBar.Value = 0
            PBar.Text = "Invoice Detail - Parts"
            If OpenExcFile("INVPART") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Detail - Parts Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' DETID alone, then INVOICE alone.
                TTable.CreateIndex("INVPART_DETID", "DETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Detail - Parts Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("INVPART_INVOICE", "INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Detail - Parts Index File 3"
                LblMsg.Refresh()
                ' PARTNO leads, so each part's invoice lines run in INVDATE order.
                TTable.CreateIndex("INVPART_PARTNO", "PARTNO;INVDATE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Detail - Parts Index File 4"
                LblMsg.Refresh()
                ' Within one invoice, lines are grouped by PARTGROUP, then by DETID.
                ' WOPART_PARTGROUP below has the same shape with ORDERNUM.
                TTable.CreateIndex("INVPART_PARTGROUP", "INVOICE;PARTGROUP;DETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Detail - Parts Index File 5"
                LblMsg.Refresh()
                ' WARRANTYTODATE leads, so parts sort by that date, with PARTNO ordering rows on
                ' one date.
                TTable.CreateIndex("INVPART_WARRANTYTODATE", "WARRANTYTODATE;PARTNO", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("INVPART")
                PBar.PerformStep()
            End If

        End If

        ' This box covers only PAYTYPE.
        If ChkPaytype.Checked = True Then

            ' PAYTYPE has a single index at Step 100 and two PerformStep calls.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Payment Type"
            If OpenExcFile("PAYTYPE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Payment Type Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' PAYTYPE is also a one-column key in CASH, FEES, CCNUM, DEPOSIT, TRANS and
                ' PAYCASH.
                TTable.CreateIndex("PAYTYPE_PAYTYPE", "PAYTYPE", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("PAYTYPE")
                PBar.PerformStep()
            End If

        End If

        ' This box covers LABOUR, LABCAT and LABPART.
        If ChkLabour.Checked = True Then

            ' Two LABOUR indexes at 50. The open gives 50, the first index 100, and UpDateIndDate
            ' 150.
            PBar.Step = 50
            PBar.Value = 0
            PBar.Text = CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Table"
            If OpenExcFile("LABOUR") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Table Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' LABNO here and CATCODE in the next call each form a one-column key.
                TTable.CreateIndex("LABOUR_LABNO", "LABNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Table Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("LABOUR_CATCODE", "CATCODE", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("LABOUR")
                PBar.PerformStep()
            End If

            ' LABCAT has a single index at Step 100, with two PerformStep calls and none after
            ' Close.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Category Table"
            If OpenExcFile("LABCAT") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " CategoryTable Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' CATCODE is also the column that LABOUR_CATCODE indexes in LABOUR.
                TTable.CreateIndex("LABCAT_CATCODE", "CATCODE", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
            End If

            ' Four LABPART indexes at 25. The open and the first three indexes give 25, 50, 75 and
            ' 100, and Close gives 125.
            PBar.Step = 25
            PBar.Value = 0
            PBar.Text = CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " - Parts Table"
            If OpenExcFile("LABPART") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " - Parts Table Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' LABNO, PARTNO and LABPARTID each form a one-column key before the compound
                ' LABNO;PARTNO key.
                TTable.CreateIndex("LABPART_LABNO", "LABNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " - Parts Table Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("LABPART_PARTNO", "PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " - Parts Table Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("LABPART_LABPARTID", "LABPARTID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " - Parts Table Index File 4"
                LblMsg.Refresh()
                ' A labour code's parts sort by PARTNO, so one labour and part pair sits together.
                TTable.CreateIndex("LABPART_LABPARTNO", "LABNO;PARTNO", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

        End If

        ' This box covers PARTS, CROSSPART, PARTCAT and PARTPIC.
        If ChkParts.Checked = True Then
            ' Eight PARTS indexes, 100 / 8 = 12.5, taken as 12. Ten PerformStep calls give 12, 24,
            ' up to 120.
            PBar.Step = 12
            PBar.Value = 0
            PBar.Text = "Parts Inventory File"
            If OpenExcFile("PARTS") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' BARCODE leads, so parts that share a barcode value sort by PARTNO.
                TTable.CreateIndex("PARTS_BARCODE", "BARCODE;PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Index File 2"
                LblMsg.Refresh()
                ' PARTNO alone. Most of the other PARTS keys use PARTNO as their second column.
                TTable.CreateIndex("PARTS_PARTNO", "PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Index File 3"
                LblMsg.Refresh()
                ' FACTPARTNO leads, so parts that share one factory number sort by PARTNO.
                TTable.CreateIndex("PARTS_FACTORY", "FACTPARTNO;PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Index File 4"
                LblMsg.Refresh()
                ' ACTIVE leads, so parts with one ACTIVE value sort together by PARTNO. PARTS_ACT
                ' below groups them by CATCODE instead.
                TTable.CreateIndex("PARTS_ACTIVE", "ACTIVE;PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Index File 5"
                LblMsg.Refresh()
                ' LASTDATE leads, then PARTNO among parts that share one date.
                TTable.CreateIndex("PARTS_LASTDATE", "LASTDATE;PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Index File 6"
                LblMsg.Refresh()
                ' Each category's parts run in PARTNO order.
                TTable.CreateIndex("PARTS_CATCODE", "CATCODE;PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Index File 7"
                LblMsg.Refresh()
                TTable.CreateIndex("PARTS_ACT", "ACTIVE;CATCODE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Index File 8"
                LblMsg.Refresh()
                ' VENDOR alone is the eighth PARTS key.
                TTable.CreateIndex("PARTS_VENDOR", "VENDOR", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                UpDateIndDate("PARTS")
                PBar.PerformStep()
            End If

            ' Four CROSSPART indexes at 25, with a step after each one: 25, 50, 75 and 100, then
            ' 125 and 150 after the fourth index and Close.
            PBar.Step = 25
            PBar.Value = 0
            PBar.Text = "Parts Cross Reference File"
            If OpenExcFile("CROSSPART") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Cross Reference Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' PARTNO, CPARTNO and CROSSID each form a one-column key.
                TTable.CreateIndex("CROSSPART_PARTNO", "PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Cross Reference Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("CROSSPART_CPARTNO", "CPARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Cross Reference Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("CROSSPART_CROSSID", "CROSSID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Cross Reference Index File 4"
                LblMsg.Refresh()
                ' Part number then cross part number, so one part's cross references sort
                ' together.
                TTable.CreateIndex("CROSSPART_PARTCROSS", "PARTNO;CPARTNO", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            ' PARTCAT has a single index at Step 100 and three PerformStep calls.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Parts Inventory Category File"
            If OpenExcFile("PARTCAT") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Category Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' CATCODE is also the column that PARTS_CATCODE puts in the lead for PARTS.
                TTable.CreateIndex("PARTCAT_CATCODE", "CATCODE", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            ' PARTPIC follows the PARTCAT pattern: one index, Step 100, and three PerformStep
            ' calls.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Parts Inventory Image File"
            If OpenExcFile("PARTPIC") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Parts Inventory Image Index File 1"
                LblMsg.Refresh()
                IndexExists()
                TTable.CreateIndex("PARTPIC_PARTNO", "PARTNO", False, False)
                PBar.PerformStep()
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

        End If

        ' This box covers TRANS, OFFSET and REOPEN.
        If ChkTrans.Checked = True Then

            ' Six TRANS indexes at 17. The open and the first five indexes give 17, 34, 51, 68, 85
            ' and 102, and one more step follows UpDateIndDate.
            PBar.Step = 17
            PBar.Value = 0
            PBar.Text = "A/R Transaction Header"
            If OpenExcFile("TRANS") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/R Transactions Header Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' Customer, then invoice, then transaction type. TRANS_INVOICE below drops the
                ' customer and starts from the invoice.
                TTable.CreateIndex("TRANS_CUSTID", "CUST_ID;INVOICE;TRANSTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/R Transactions Header Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("TRANS_INVOICE", "INVOICE;TRANSTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Transactions Header Index File 3"
                LblMsg.Refresh()
                ' PAYTYPE, TRANSNO and TRANSTYPE each form a one-column key.
                TTable.CreateIndex("TRANS_PAYTYPE", "PAYTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Transactions Header Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("TRANS_TRANSNO", "TRANSNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Transactions Header Index File 5"
                LblMsg.Refresh()
                TTable.CreateIndex("TRANS_TRANSTYPE", "TRANSTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Transactions Header Index File 6"
                LblMsg.Refresh()
                ' Transaction date leads, then customer and invoice within one date.
                TTable.CreateIndex("TRANS_TDATECUST", "TRANSDATE;CUST_ID;INVOICE", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("TRANS")
                PBar.PerformStep()
            End If

            ' Five OFFSET indexes at 20. The open gives 20, and the first four indexes give 40,
            ' 60, 80 and 100. Close would give 120.
            PBar.Step = 20
            PBar.Value = 0
            PBar.Text = "A/R Transaction Detail"
            If OpenExcFile("OFFSET") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/R Transactions Detail Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' Each of the five OFFSET keys is a single column: CUST_ID, TRANSNO, TRANSTYPE,
                ' INVOICE and OFFNUM.
                TTable.CreateIndex("OFFSET_CUSTID", "CUST_ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/R Transactions Detail Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("OFFSET_TRANSNO", "TRANSNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Transactions Detail Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("OFFSET_TRANSTYPE", "TRANSTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Transactions Detail Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("OFFSET_INVOICE", "INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Transactions Detail Index File 5"
                LblMsg.Refresh()
                TTable.CreateIndex("OFFSET_OFFNUM", "OFFNUM", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            ' Three REOPEN indexes at 33. The open and the first two indexes give 33, 66 and 99,
            ' and Close gives 132.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "Invoice Re-Open Data"
            If OpenExcFile("REOPEN") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Re-Open Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' INVOICE alone, then REOPENID alone.
                TTable.CreateIndex("REOPEN_INVOICE", "INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Re-Open Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("REOPEN_REOPENID", "REOPENID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Invoice Re-Open Index File 3"
                LblMsg.Refresh()
                ' Within one invoice, re-open rows run in TRANSDATE order.
                TTable.CreateIndex("REOPEN_INVTRANS", "INVOICE;TRANSDATE", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

        End If


        ' This box covers STAFF, EMPNOTE and EMPHOURS.
        If ChkStaff.Checked = True Then
            ' Three STAFF indexes at 17. The open and the first two indexes give 17, 34 and 51,
            ' and UpDateIndDate gives 68, so Value ends this block at 68.
            PBar.Step = 17
            PBar.Value = 0
            PBar.Text = "Employee File"
            If OpenExcFile("STAFF") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' ID alone is the first STAFF key.
                TTable.CreateIndex("STAFF_ID", "ID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Index File 2"
                LblMsg.Refresh()
                ' Last name, then first name, then SINNO, so two employees with the same name stay
                ' in a fixed order.
                TTable.CreateIndex("STAFF_LASTNAME", "LASTNAME;FIRSTNAME;SINNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Index File 3"
                LblMsg.Refresh()
                ' SINNO alone. It is also the tie-breaking column in STAFF_LASTNAME.
                TTable.CreateIndex("STAFF_SINNO", "SINNO", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("STAFF")
                PBar.PerformStep()
            End If

            ' Two EMPNOTE indexes at 50. The open and the first index give 50 and 100, and
            ' UpDateIndDate gives 150.
            PBar.Step = 50
            PBar.Value = 0
            PBar.Text = "Employee Notes File"
            If OpenExcFile("EMPNOTE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Notes Index File 1"
                LblMsg.Refresh()
                IndexExists()
                TTable.CreateIndex("EMPNOTE_EMPNOTEID", "EMPNOTEID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Notes Index File 2"
                LblMsg.Refresh()
                ' Each staff member's notes run by NOTEDATE. EMPNOTEID breaks ties between notes
                ' on the same date.
                TTable.CreateIndex("EMPNOTE_STAFFID", "STAFFID;NOTEDATE;EMPNOTEID", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("EMPNOTE")
                PBar.PerformStep()
            End If

            ' Six EMPHOURS indexes at 17. The open and the first five indexes give 17 through 102,
            ' and one last step follows Close.
            PBar.Step = 17
            PBar.Value = 0
            PBar.Text = "Employee Hours File"
            If OpenExcFile("EMPHOURS") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Hours Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' Each employee's hours run by date, then by invoice within one date.
                TTable.CreateIndex("EMPHOURS_EMPID", "EMPID;HOURDATE;INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Hours Index File 2"
                LblMsg.Refresh()
                ' EHID alone.
                TTable.CreateIndex("EMPHOURS_EHID", "EHID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Hours Index File 3"
                LblMsg.Refresh()
                ' INVOICE, then EMPID, so each invoice's hours sort by employee.
                TTable.CreateIndex("EMPHOURS_INVOICE", "INVOICE;EMPID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Hours Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("EMPHOURS_DETID", "DETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Hours Index File 5"
                LblMsg.Refresh()
                ' HOURDATE leads, then EMPID within one date. This reverses the first two columns
                ' of EMPHOURS_EMPID.
                TTable.CreateIndex("EMPHOURS_HOURDATE", "HOURDATE;EMPID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Employee Hours Index File 6"
                LblMsg.Refresh()
                TTable.CreateIndex("EMPHOURS_ORDERNUM", "ORDERNUM", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

        End If


        ' This box covers only VENDOR.
        If ChkVendor.Checked = True Then
            ' Two VENDOR indexes at 50. The three PerformStep calls give 50, 100 and 150.
            PBar.Step = 50
            PBar.Value = 0
            PBar.Text = "A/P Vendor"
            If OpenExcFile("VENDOR") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Vendor Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' VENDOR alone, then NAME alone.
                TTable.CreateIndex("VENDOR_VENDOR", "VENDOR", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Vendor Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("VENDOR_NAME", "NAME", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("VENDOR")
                PBar.PerformStep()
            End If
        End If

        ' This box covers PAYABLE and PAYABLEDET.
        If ChkPayable.Checked = True Then
            ' Nine PAYABLE indexes at 11. The open and the first eight indexes give 11 through 99,
            ' and UpDateIndDate gives 110.
            PBar.Step = 11
            PBar.Value = 0
            PBar.Text = "A/P Payables"
            If OpenExcFile("PAYABLE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' INVOICENUM leads, so the same supplier invoice number from different vendors
                ' sorts together, separated by VENDOR and then INVDATE.
                TTable.CreateIndex("PAYABLE_INVOICE", "INVOICENUM;VENDOR;INVDATE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Index File 2"
                LblMsg.Refresh()
                ' Each vendor's payables are grouped by STATUS, then ordered by INVOICENUM.
                TTable.CreateIndex("PAYABLE_VENDOR", "VENDOR;STATUS;INVOICENUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Index File 3"
                LblMsg.Refresh()
                ' PAYID alone. The next call builds APCODE with INVDATE.
                TTable.CreateIndex("PAYABLE_PAYID", "PAYID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("PAYABLE_APCODE", "APCODE;INVDATE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Index File 5"
                LblMsg.Refresh()
                ' This key starts with VENDOR, so it orders each vendor's payables by due date and
                ' then STATUS. It does not order all payables by due date.
                TTable.CreateIndex("PAYABLE_DUEDATE", "VENDOR;DUEDATE;STATUS", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Index File 6"
                LblMsg.Refresh()
                ' PONUM here and DECAL two calls later each form a one-column key.
                TTable.CreateIndex("PAYABLE_PONUM", "PONUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Index File 7"
                LblMsg.Refresh()
                ' STATUS leads, then VENDOR.
                TTable.CreateIndex("PAYABLE_STATUS", "STATUS;VENDOR", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Index File 8"
                LblMsg.Refresh()
                TTable.CreateIndex("PAYABLE_DECAL", "DECAL", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Index File 9"
                LblMsg.Refresh()
                ' Invoice date leads, then vendor and invoice number within one date.
                TTable.CreateIndex("PAYABLE_INVDATE", "INVDATE;VENDOR;INVOICENUM", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("PAYABLE")
                PBar.PerformStep()

                ' PAYABLEDET sits inside the PAYABLE success branch. If PAYABLE cannot be opened,
                ' the detail file is not reindexed either, even when the box is ticked.
                PBar.Step = 25
                PBar.Value = 0
                PBar.Text = "Payables Detail File"
                If OpenExcFile("PAYABLEDET") = True Then
                    PBar.PerformStep()
                    LblMsg.Text = "Indexing Payables Detail Index File 1"
                    LblMsg.Refresh()
                    IndexExists()
                    ' APCODE, PAYABLEID, PAYABLEDETID and ADJID each form a one-column key.
                    TTable.CreateIndex("PAYABLEDET_APCODE", "APCODE", False, False)
                    PBar.PerformStep()
                    LblMsg.Text = "Indexing Payables Detail Index File 2"
                    LblMsg.Refresh()
                    TTable.CreateIndex("PAYABLEDET_PAYABLEID", "PAYABLEID", False, False)
                    PBar.PerformStep()
                    LblMsg.Text = "Indexing Payables Detail File 3"
                    LblMsg.Refresh()
                    TTable.CreateIndex("PAYABLEDET_PAYABLEDETID", "PAYABLEDETID", False, False)
                    PBar.PerformStep()
                    LblMsg.Text = "Indexing Payables Detail File 4"
                    LblMsg.Refresh()
                    TTable.CreateIndex("PAYABLEDET_ADJID", "ADJID", False, False)
                    TTable.Post()
                    TTable.Close()
                    PBar.PerformStep()
                End If

            End If
        End If

        ' This box covers PAYCASH and PAYDET.
        If ChkPayCash.Checked = True Then
            ' Four PAYCASH indexes at 25. The open and the first three indexes give 25, 50, 75 and
            ' 100, and UpDateIndDate gives 125.
            PBar.Step = 25
            PBar.Value = 0
            PBar.Text = "A/P Payables Payment File"
            If OpenExcFile("PAYCASH") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Payments Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' PAYTRANS alone. PAYCASH_VENDOR below orders each vendor's payments by PAYTRANS.
                TTable.CreateIndex("PAYCASH_PAYTRANS", "PAYTRANS", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Payment Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("PAYCASH_VENDOR", "VENDOR;PAYTRANS", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Payment File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("PAYCASH_PAYTYPE", "PAYTYPE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Payment File 4"
                LblMsg.Refresh()
                ' Payment date leads, then vendor within one date.
                TTable.CreateIndex("PAYCASH_PAYDATE", "PAYDATE;VENDOR", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("PAYCASH")
                PBar.PerformStep()
            End If

            ' Three PAYDET indexes at 33. The open and the first two indexes give 33, 66 and 99,
            ' and Close gives 132.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "A/P Payables Payment Detail File"
            If OpenExcFile("PAYDET") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Payments Detail Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' PAYTRANS is also the column PAYCASH indexes. PAYID follows as a one-column key.
                TTable.CreateIndex("PAYDET_PAYTRANS", "PAYTRANS", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Payment Detail Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("PAYDET_PAYID", "PAYID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Payment Detail File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("PAYDET_INVOICE", "INVOICENUM", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If
        End If

        ' This box covers WORDER, WORDDET, WREQUEST, WOLAB and WOPART.
        If ChkWorder.Checked = True Then

            ' Eleven WORDER indexes, 100 / 11 ≈ 9.1, taken as 9. Twelve PerformStep calls give 9,
            ' 18, up to 108.
            PBar.Step = 9
            PBar.Value = 0
            PBar.Text = "Work Order File"
            If OpenExcFile("WORDER") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' ORDERNUM alone, then INVOICE alone.
                TTable.CreateIndex("WORDER_ORDERNUM", "ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("WORDER_INVOICE", "INVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 3"
                LblMsg.Refresh()
                ' Each customer's work orders run in ORDERNUM order.
                TTable.CreateIndex("WORDER_CUSTID", "CUST_ID;ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 4"
                LblMsg.Refresh()
                ' COMPANY, CUST_ID, then order number, the same shape as INVOICE_COMPANY.
                TTable.CreateIndex("WORDER_COMPANY", "COMPANY;CUST_ID;ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 5"
                LblMsg.Refresh()
                ' TRUCKID, then ORDERNUM.
                TTable.CreateIndex("WORDER_TRUCKID", "TRUCKID;ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 6"
                LblMsg.Refresh()
                ' This key starts with CUST_ID, so it orders each customer's units, then order
                ' dates, then order numbers.
                TTable.CreateIndex("WORDER_UNITNO", "CUST_ID;UNITNO;ORDDATE;ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 7"
                LblMsg.Refresh()
                ' PHONE leads, then customer, then order number.
                TTable.CreateIndex("WORDER_PHONE", "PHONE;CUST_ID;ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 8"
                LblMsg.Refresh()
                ' GLCODE alone, unlike INVOICE_GLCODE, which adds INVOICE.
                TTable.CreateIndex("WORDER_GLCODE", "GLCODE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 9"
                LblMsg.Refresh()
                ' DESC(ORDERNUM) lists each ASSIGNEDUSER's work orders with the highest order
                ' number first.
                TTable.CreateIndex("WORDER_ASSIGNEDUSER", "ASSIGNEDUSER;DESC(ORDERNUM)", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 10"
                LblMsg.Refresh()
                ' Order date leads, and CANCELLEDWO separates cancelled from other orders within
                ' one date.
                TTable.CreateIndex("WORDER_ORDDATE_CANCELLEDWO", "ORDDATE;CANCELLEDWO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Header Index File 11"
                LblMsg.Refresh()
                ' USERWO alone, the same column that INVOICE_USERWO indexes in INVOICE.
                TTable.CreateIndex("WORDER_USERWO", "USERWO", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("WORDER")
                PBar.PerformStep()
            End If

            ' Two WORDDET indexes at 50. The open and the first index give 50 and 100, and a third
            ' step follows Close.
            PBar.Step = 50
            PBar.Value = 0
            PBar.Text = "Work Order Detail File"
            If OpenExcFile("WORDDET") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Detail Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' ORDERNUM alone, then ORDDETNUM alone.
                TTable.CreateIndex("WORDDET_ORDERNUM", "ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Detail Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("WORDDET_ORDDETNUM", "ORDDETNUM", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            ' WREQUEST has a single index at Step 100 and two PerformStep calls.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "Work Order Request File"
            If OpenExcFile("WREQUEST") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Request Index File 1"
                LblMsg.Refresh()
                IndexExists()
                TTable.CreateIndex("WREQUEST_WREQID", "WREQID", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            ' Three WOLAB indexes at 33. The four PerformStep calls give 33, 66, 99 and 132.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "Work Order " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " File"
            If OpenExcFile("WOLAB") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' ORDERNUM, LABNO and DETID each form a one-column key.
                TTable.CreateIndex("WOLAB_ORDERNUM", "ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("WOLAB_LABNO", "LABNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order " & CStr(IIf(SysFunc.RetIsItUS() = True, "Labor", "Labour")) & " Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("WOLAB_DETID", "DETID", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

            ' Four WOPART indexes at 25. The five PerformStep calls give 25, 50, 75, 100 and 125.
            PBar.Step = 25
            PBar.Value = 0
            PBar.Text = "Work Order Parts File"
            If OpenExcFile("WOPART") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Parts Index File 1"
                LblMsg.Refresh()
                IndexExists()
                TTable.CreateIndex("WOPART_ORDERNUM", "ORDERNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Part Index File 2"
                LblMsg.Refresh()
                ' PARTNO, then WODATE. This is the shape of INVPART_PARTNO with WODATE in place of
                ' INVDATE.
                TTable.CreateIndex("WOPART_PARTNO", "PARTNO;WODATE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Parts Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("WOPART_DETID", "DETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Work Order Parts Index File 4"
                LblMsg.Refresh()
                TTable.CreateIndex("WOPART_PARTGROUP", "ORDERNUM;PARTGROUP;DETID", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If

        End If

        ' This box covers PARTRET, PARTRDET and COREADJ.
        If ChkPartRet.Checked = True Then

            ' Three PARTRET indexes at 33. The four PerformStep calls give 33, 66, 99 and 132.
            PBar.Step = 33
            PBar.Value = 0
            PBar.Text = "Part Returns Header File"
            If OpenExcFile("PARTRET") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Returns Header Index File 1"
                LblMsg.Refresh()
                IndexExists()
                TTable.CreateIndex("PARTRET_RETNUM", "RETNUM", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Returns Header Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("PARTRET_VENDOR", "VENDOR", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Returns Header Index File 3"
                LblMsg.Refresh()
                ' RETURNDATE leads, then VENDOR among returns on one date.
                TTable.CreateIndex("PARTRET_RETDATE", "RETURNDATE;VENDOR", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("PARTRET")
                PBar.PerformStep()
            End If

            ' Five PARTRDET indexes at 20. The open gives 20, the first four indexes give 40, 60,
            ' 80 and 100, and UpDateIndDate gives 120.
            PBar.Step = 20
            PBar.Value = 0
            PBar.Text = "Part Returns Detail File"
            If OpenExcFile("PARTRDET") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Returns Detail Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' PARTNO alone, then VENDOR alone.
                TTable.CreateIndex("PARTRDET_PARTNO", "PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Returns Detail Index File 2"
                LblMsg.Refresh()
                TTable.CreateIndex("PARTRDET_VENDOR", "VENDOR", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Returns Detail Index File 3"
                LblMsg.Refresh()
                ' Return number, then vendor, then part: the lines of one return in part order.
                TTable.CreateIndex("PARTRDET_RETNUM", "RETNUM;VENDOR;PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Returns Detail Index File 4"
                LblMsg.Refresh()
                ' RETDETID here and PONUM in the next call each form a one-column key.
                TTable.CreateIndex("PARTRDET_RETDETID", "RETDETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Returns Detail Index File 5"
                LblMsg.Refresh()
                TTable.CreateIndex("PARTRDET_PONUM", "PONUM", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("PARTRDET")
                PBar.PerformStep()
            End If

            ' Seven COREADJ indexes at 16. The open gives 16, and the first six indexes give 32,
            ' 48, 64, 80, 96 and 112, so the bar fills before the seventh index. One more step
            ' follows Close.
            PBar.Step = 16
            PBar.Value = 0
            PBar.Text = "Part Core Adjustments File"
            If OpenExcFile("COREADJ") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Core Adjustments Index File 1"
                LblMsg.Refresh()
                IndexExists()
                TTable.CreateIndex("COREADJ_PARTNO", "PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Core Adjustments Index File 2"
                LblMsg.Refresh()
                ' ADJDATE leads, then PARTNO among adjustments on one date.
                TTable.CreateIndex("COREADJ_ADJDATE", "ADJDATE;PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Core Adjustments Index File 3"
                LblMsg.Refresh()
                TTable.CreateIndex("COREADJ_COREADJID", "COREADJID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Core Adjustments Index File 4"
                LblMsg.Refresh()
                ' Vendor, then COMPLETE, then part number, so each vendor's core adjustments are
                ' grouped by their COMPLETE value.
                TTable.CreateIndex("COREADJ_VENDOR", "VENDOR;COMPLETE;PARTNO", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Core Adjustments Index File 5"
                LblMsg.Refresh()
                TTable.CreateIndex("COREADJ_DETID", "DETID", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Core Adjustments Index File 6"
                LblMsg.Refresh()
                ' Each vendor's core adjustments run by PAYABLEINVOICE. This is the
                ' INADJ_VENPAYABLEINVOICE shape without PAYABLEPOSTED.
                TTable.CreateIndex("COREADJ_VPAYABLEINVOICE", "VENDOR;PAYABLEINVOICE", False, False)
                PBar.PerformStep()
                LblMsg.Text = "Indexing Part Core Adjustments Index File 7"
                LblMsg.Refresh()
                TTable.CreateIndex("COREADJ_ADJID", "ADJID", False, False)
                TTable.Post()
                TTable.Close()
                PBar.PerformStep()
            End If
        End If

        ' This box covers only APTYPE.
        If ChkApType.Checked = True Then

            ' APTYPE has a single index at Step 100 and two PerformStep calls.
            PBar.Step = 100
            PBar.Value = 0
            PBar.Text = "A/P Payables Type"
            If OpenExcFile("APTYPE") = True Then
                PBar.PerformStep()
                LblMsg.Text = "Indexing A/P Payables Type Index File 1"
                LblMsg.Refresh()
                IndexExists()
                ' APCODE is the same column that PAYABLE_APCODE and PAYABLEDET_APCODE index in
                ' their tables.
                TTable.CreateIndex("APTYPE_APCODE", "APCODE", False, False)
                TTable.Post()
                TTable.Close()
                UpDateIndDate("APTYPE")
                PBar.PerformStep()
            End If

        End If

        ' Closing vDb releases the exclusive connection before PackDatabase opens the file by its
        ' path. The pack uses the same path string as the exclusive open. vDb stays closed for the
        ' rest of this handler, and nothing here reopens it. If no checkbox is ticked, none of the
        ' table blocks run and execution comes straight here, so the database is still closed and,
        ' in an interactive run, packed.
        vDb.Close()

        ' The pack runs only in an interactive run. When lIndexAllNow is True, the indexes are
        ' rebuilt but the file is not compacted. PackDatabase is called directly on the UI thread,
        ' so the form does not repaint until it returns. The Refresh just before it is what gets
        ' the packing message onto the screen.
        If lIndexAllNow = False Then
            ' This is the same text as at the start of the handler. The table blocks have replaced
            ' it, so it is set again here before the pack.
            LblMsg.Text = "Packing Database - Please Wait...."
            LblMsg.Refresh()
            ' The call does not return until the pack is done, so the cursor reset and the
            ' completion text below run only after it returns.
            VistaDBEngine.Connections.OpenDDA.PackDatabase(SysVar.iDataFilePath.ToString & SysVar.iDataFileName.ToString, Nothing, False, Nothing)
        End If

        ' The cursor goes back to Default here whether or not the pack ran.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' This text is set in both kinds of run, after the pack when there is one.
        LblMsg.Text = "Re-Index Complete"
        LblMsg.Refresh()
        ' lClosed is set here after a completed run, as well as on the early exit when exclusive
        ' access is refused.
        lClosed = True

        ' The completion message appears only in an interactive run, so an unattended run never
        ' waits for someone to press OK.
        If lIndexAllNow = False Then
            ' With MsgBoxStyle.OkOnly the box has a single OK button, and the handler waits for it
            ' before enabling the buttons again.
            MsgBox("Truck Repair Shop Invoicing System Files Re-Index Complete", MsgBoxStyle.OkOnly, "Re-Index Truck Repair Shop Invoicing System Data Files")
        End If

        ' The buttons come back only after the completion message has been dismissed in an
        ' interactive run.
        BtnIndex.Enabled = True
        BtnExit.Enabled = True

        ' In an unattended run, the form is closed by calling the exit button's handler directly
        ' with this handler's own sender and e. This happens after both buttons are enabled again.
        ' An interactive run leaves the form open for another run.
        If lIndexAllNow = True Then BtnExit_Click(sender, e)

    End Sub

End Class
