Imports C1.Win.C1TrueDBGrid

''' <summary>
''' The Tables menu and the Customer menu: each screen opened from FrmMain's menu keeps its table.
''' </summary>
Public Class TablesTests
    ''' <summary>What the message boxes said while a test ran (caption: text).</summary>
    Private ReadOnly Said As New List(Of String)

    ''' <summary>Answers every message box with the given button (OK when it has no such one) and
    ''' keeps what it said.</summary>
    Private Function Boxes(Optional ByVal res As DialogResult = DialogResult.Yes) As Timer
        ' The Windows Forms timer ticks on the UI thread, and a message box's modal loop keeps
        ' pumping messages. Because of that, this handler still runs every 100 ms while a box is
        ' up, and it can answer the box.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' The open forms are copied to a list first, because closing a box
                                ' changes Application.OpenForms while the loop is still going
                                ' through it.
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    ' The box is found by the name of its runtime type rather than
                                    ' by a type reference. Only a visible one is recorded, so a
                                    ' box that has already been answered and hidden is not added
                                    ' to Said a second time on the next tick.
                                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                        ' The message text is read from a non-public instance
                                        ' field through reflection. If that field is not there,
                                        ' the entry becomes just "caption: " followed by nothing.
                                        Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        ' Entries read "caption: text", for example "GL Code
                                        ' Validation: GL Code Already on File. Please Enter a
                                        ' Unique GL Code!", which is the form the tests' Contains
                                        ' and StartsWith checks match.
                                        Said.Add(f.Text & ": " & If(fi Is Nothing, "", CStr(fi.GetValue(f))))
                                        ' Setting DialogResult on a form shown modal closes it,
                                        ' and the box's Show call returns this value to the screen
                                        ' that asked.
                                        f.DialogResult = res
                                    End If
                                Next
                            End Sub
        ' The timer keeps running after it is returned. Each test stops it in its Finally block,
        ' so it never goes on answering boxes in a later test.
        tm.Start()
        Return tm
    End Function

    ''' <summary>The main window, not shown, whose menu item opens a screen.</summary>
    Private Shared Sub Menu(ByVal item As Func(Of FrmMain, ToolStripMenuItem))
        ' A new main window is made for each menu click and is never shown. Only its menu items'
        ' Click handlers are used to open screens.
        Dim m As New FrmMain
        ' PerformClick runs the item's Click handler synchronously. For a screen shown modal, this
        ' call does not return until that screen closes.
        item(m).PerformClick()
        ' Pumps the message queue so that a modeless screen just shown can finish the load and
        ' paint work it has queued before the test touches it.
        Application.DoEvents()
    End Sub

    ''' <summary>The open screen of the given type (a menu item shows it modeless).</summary>
    Private Shared Function Open(Of T As Form)() As T
        ' First throws if no open form of type T exists, so a menu item that did not open its
        ' screen fails the test right here.
        Return Application.OpenForms.OfType(Of T).First
    End Function

    ''' <summary>Types into a field as a user does: focus in, the text, focus on to the next field
    ''' (so its Validating runs).</summary>
    Private Shared Sub Type(ByVal c As Control, ByVal cText As String)
        ' Focus comes first so that the later move to the next control gives this field Leave and
        ' Validating, as a user's Tab would.
        c.Focus()
        Dim t = TryCast(c, TextBox)
        ' Upper-casing boxes change what a user types. The text is upper-cased here, so the field
        ' holds what keystrokes would give, whatever the platform does with text set in code.
        If t IsNot Nothing AndAlso t.CharacterCasing = CharacterCasing.Upper Then cText = cText.ToUpper
        c.Text = cText
        ' The arguments mean forward, tab stops only, nested containers and wrap-around. Moving
        ' focus off c makes its Validating and Validated handlers run.
        c.FindForm.SelectNextControl(c, True, True, True, True)
        ' Lets any messages raised by validation, such as a message box or a field refill, be
        ' handled before the next field is typed.
        Application.DoEvents()
    End Sub

    ''' <summary>Add, the fields typed in order (name, text, name, text ...), Save.</summary>
    Private Shared Sub AddRec(ByVal f As Form, ByVal ParamArray fields() As String)
        ' Add clears the screen into add mode first, so the typed fields make a new record rather
        ' than change the current one.
        Ctl(Of Button)(f, "BtnAdd").PerformClick()
        ' The fields come in name/text pairs, so i takes 0, 2, 4 and so on. For example,
        ' ("TxtPayType", "VISA", "TxtDescription", "Visa card") types VISA, then Visa card. An odd
        ' count makes fields(i + 1) go out of range.
        For i = 0 To fields.Length - 1 Step 2
            ' Find searches nested containers. Indexing (0) throws when no control has that name,
            ' so a misspelt field name fails the test.
            Type(f.Controls.Find(fields(i), True)(0), fields(i + 1))
        Next
        ' Save is pressed only after every field has been typed and validated. Pressing it earlier
        ' would skip the Validating of the last field.
        Ctl(Of Button)(f, "BtnSave").PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>A table screen that the menu shows modeless: a record added there is in the data
    ''' file and, the screen opened again, in its list (column 0) and its edit field.</summary>
    Private Sub TableJob(Of T As Form)(ByVal item As Func(Of FrmMain, ToolStripMenuItem), ByVal cGrid As String, ByVal cSql As String, ByVal cWant As String, ByVal ParamArray fields() As String)
        ' Each test opens its own company data before the screens load and closes it in Finally,
        ' so the data calls below act on that company.
        OpenCompany()
        Dim tb = Boxes()
        Try
            Menu(item)
            Dim f As T = Open(Of T)()
            ' The record is added through the screen's own Add/Save buttons rather than by SQL, so
            ' the screen's validation and save path is what gets tested.
            AddRec(f, fields)
            ' The screen is disposed before the data check, so the check reads what was saved and
            ' not what is only shown.
            f.Dispose()
            ' The stored value is trimmed before comparing, because fixed-width text columns can
            ' come back padded with spaces. For the vehicle-make case the query is a COUNT, so "1"
            ' is compared with the count as text.
            Assert.Equal(cWant, Scalar(cSql).ToString.Trim)
            ' Opening the screen a second time shows whether it loads the saved record from the
            ' data file on its own.
            Menu(item)
            f = Open(Of T)()
            ' The added record is expected in the first row, column 0 of the list. Both sides are
            ' upper-cased because code boxes may store typed text in upper case, for example
            ' Kenworth as KENWORTH.
            Assert.Equal(fields(1).ToUpper, Ctl(Of C1TrueDBGrid)(f, cGrid)(0, 0).ToString.Trim.ToUpper)
            ' The edit field named by the first pair must show the key of the record the screen
            ' loads on opening.
            Assert.Equal(fields(1).ToUpper, f.Controls.Find(fields(0), True)(0).Text.ToUpper)
            f.Dispose()
            ' No message box at all should have come up during a normal add.
            Assert.Empty(Said)
        Finally
            ' Stopping the timer and closing the company are in Finally, so a failed assertion
            ' leaves no running timer or open data for the next test.
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    ''' <summary>Opens a screen from the menu (shown modal or modeless), acts on it, closes it.</summary>
    Private Shared Sub Run(Of T As Form)(ByVal item As Func(Of FrmMain, ToolStripMenuItem), ByVal act As Action(Of T))
        ' done is set from inside the form handler and read by the wait loop below. This is how a
        ' modeless screen's end is noticed.
        Dim done As Boolean
        ' The handler is set up before the menu click. A modal screen blocks the click until it
        ' closes, so anything set up afterwards would come too late to act on it.
        Answer(Of T)(Sub(f)
                         Try
                             act(f)
                         Finally
                             f.Dispose()
                             done = True
                         End Try
                     End Sub)
        Menu(item)
        Dim t0 = Now
        ' Waits for a modeless screen while pumping messages, checking every 10 ms for at most 30
        ' seconds. A modal screen has already set done by now, so the loop does not run at all.
        While Not done AndAlso (Now - t0).TotalSeconds < 30
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        ' Fails if the screen never appeared or act never finished within the time limit.
        Assert.True(done)
    End Sub

    ''' <summary>On a list screen: Add (or Edit), the edit dialog's fields typed in order, Save.</summary>
    Private Shared Sub EditRec(Of T As Form)(ByVal f As Form, ByVal cButton As String, ByVal ParamArray fields() As String)
        ' The dialog handler is registered before the list's button is pressed, because the click
        ' shows the dialog and only returns once it is gone.
        Answer(Of T)(Sub(d)
                         For i = 0 To fields.Length - 1 Step 2
                             Type(d.Controls.Find(fields(i), True)(0), fields(i + 1))
                         Next
                         ' Dialogs with no BtnSave are saved with BtnSend instead, so one helper
                         ' serves both kinds.
                         CType(d.Controls.Find(If(d.Controls.Find("BtnSave", True).Length > 0, "BtnSave", "BtnSend"), True)(0), Button).PerformClick()
                         Application.DoEvents()
                         ' A dialog still visible after Save was kept open, for example by a
                         ' validation box. Disposing it lets the list's button click return
                         ' instead of hanging.
                         If d.Visible Then d.Dispose()
                     End Sub)
        ' cButton is BtnAdd for a new record and BtnEdit to change the selected one.
        Ctl(Of Button)(f, cButton).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>On a list screen: Edit, then what the edit dialog shows of the given fields.</summary>
    Private Shared Function Shown(Of T As Form)(ByVal f As Form, ByVal ParamArray names() As String) As String()
        ' r stays Nothing when the edit dialog never opens, and callers then compare their
        ' expected array with Nothing.
        Dim r As String() = Nothing
        Answer(Of T)(Sub(d)
                         ' The fields are read in the order of names, so the caller's expected
                         ' array must list its values in that same order.
                         r = names.Select(Function(n) d.Controls.Find(n, True)(0).Text).ToArray
                         ' The dialog is disposed without saving, so reading what it shows changes
                         ' no data.
                         d.Dispose()
                     End Sub)
        Ctl(Of Button)(f, "BtnEdit").PerformClick()
        Application.DoEvents()
        Return r
    End Function

    Private Shared Sub Exec(ByVal cSql As String)
        ' Runs raw SQL on the open company connection. Tests use it to seed rows directly, so each
        ' screen test starts from known data. Call is needed because a VB statement cannot begin
        ' with New.
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub PayTypeListSelectsItsKey()
        OpenCompany()
        Dim tb = Boxes()
        Try
            ' AMEX is seeded so the list has a record before VISA. The assertions below expect
            ' AMEX in row 0 and the added VISA in row 1.
            Exec("INSERT INTO PAYTYPE (PAYTYPE, DESCRIPTION) VALUES ('AMEX', 'Amex card')")
            Run(Of FrmPayType)(Function(m) m.MnuTablesPaymentType,
                               Sub(f)
                                   ' The fee is typed as 2.5. It is stored as a fraction, which is
                                   ' checked after the screen closes.
                                   AddRec(f, "TxtPayType", "VISA", "TxtDescription", "Visa card", "C1NFeePer_AR", "2.5")
                                   Dim g = Ctl(Of C1TrueDBGrid)(f, "DbGPType")
                                   Assert.Equal("AMEX", g(0, 0).ToString.Trim)
                                   ' Moving the grid to row 1 and pumping messages lets the
                                   ' screen's row-change handling fill the edit fields from that
                                   ' record.
                                   g.Row = 1
                                   Application.DoEvents()
                                   Assert.Equal("VISA", Ctl(Of TextBox)(f, "TxtPayType").Text)
                                   Assert.Equal("Visa card", Ctl(Of TextBox)(f, "TxtDescription").Text)
                               End Sub)
            ' The fee box shows percent: 2.5 typed is 2.5 %.
            Assert.Equal(0.025, CDbl(Scalar("SELECT FEEPER_AR FROM PAYTYPE WHERE PAYTYPE = 'VISA'")), 3)
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CodesOnFileOrBlankAreRefused()
        OpenCompany()
        Dim tb = Boxes()
        Try
            ' The seeded GL code 4000 and customer SMITH let the screens below try to add a
            ' duplicate of each.
            Exec("INSERT INTO GCODE (GLCODE, DESCRIPT) VALUES ('4000', 'Sales')")
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('SMITH', 'Smith Trucking')")
            Run(Of FrmGlCode)(Function(m) m.MnuTablesGLCode, Sub(f) AddRec(f, "TxtGlCode", "4000", "TxtDescript", "Other"))
            ' A blank type code is tried here, which the PO type screen must refuse.
            Run(Of FrmPOType)(Function(m) m.MnuTablesPOType, Sub(f) AddRec(f, "TxtTypeCode", "", "TxtDescript", "No code"))
            ' The customer list's Add opens CustEdit. The same SMITH code is typed with a
            ' different company name.
            Run(Of LookCust)(Function(m) m.MnuCustomer, Sub(f) EditRec(Of CustEdit)(f, "BtnAdd", "TxtCust_Id", "SMITH", "TxtCompany", "Other"))
            ' Each count stays at the seeded number, 1, 0 and 1, showing that none of the three
            ' refused records was saved.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM GCODE")))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM POTYPE")))
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM CUSTOMER")))
            ' Each refusal is checked by its exact "caption: text" entry as recorded by the box
            ' answerer.
            Assert.Contains("GL Code Validation: GL Code Already on File. Please Enter a Unique GL Code!", Said)
            Assert.Contains("PO (Purchase Order) Type Code Validation: Blank PO (Purchase Order) Type Code. Please Enter a Unique PO (Purchase Order) Type Code", Said)
            Assert.Contains("Customer Code Validation: Customer Code Already on File. Please Enter a Unique Customer Code!", Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub RecordsInUseAreNotDeleted()
        OpenCompany()
        Dim tb = Boxes()
        Try
            ' The VISA payment type is used by a CASH row and category FILTERS by a PARTS row, so
            ' both are in use. The ROGERS cell provider has no linked row.
            Exec("INSERT INTO PAYTYPE (PAYTYPE, DESCRIPTION) VALUES ('VISA', 'Visa card')")
            Exec("INSERT INTO CASH (CUST_ID, AMOUNT, PAYTYPE) VALUES ('SMITH', 10, 'VISA')")
            Exec("INSERT INTO PARTCAT (CATCODE, CATDESC) VALUES ('FILTERS', 'Filters')")
            Exec("INSERT INTO PARTS (PARTNO, CATCODE, ACTIVE) VALUES ('OF100', 'FILTERS', 1)")
            Exec("INSERT INTO CELLPROV (CELLPROVIDER, COMPANY) VALUES ('ROGERS', 'Rogers')")
            ' Delete acts on the screen's current record, which is the only seeded one. Message
            ' boxes are answered Yes, so any delete confirmation goes ahead.
            Run(Of FrmPayType)(Function(m) m.MnuTablesPaymentType, Sub(f) Ctl(Of Button)(f, "BtnDel").PerformClick())
            Run(Of FrmPartCat)(Function(m) m.MnuTablesPartsCategory, Sub(f) Ctl(Of Button)(f, "BtnDel").PerformClick())
            Run(Of FrmCellProv)(Function(m) m.MnuTablesCellProvider, Sub(f) Ctl(Of Button)(f, "BtnDel").PerformClick())
            ' The linked payment type and category remain, at one row each, while the unlinked
            ' cell provider is gone, at zero rows.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM PAYTYPE")))
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM PARTCAT")))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM CELLPROV")))
            Assert.Contains("Delete Payment Type Record: Payment Type Record Linked to Receipts Records. Cannot Delete!", Said)
            Assert.Contains("Delete Part Category Record: Parts Category Record Linked to Parts Records. Cannot Delete!", Said)
            ' A successful delete also reports itself in a box, so Said holds that entry as well.
            Assert.Contains("Delete Cellular Provider Record: Cellular Provider Record Deleted!", Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub POTypeJob()
        ' This checks the stored description of STOCK and that the reopened screen shows STOCK
        ' both in its list and in its code field.
        TableJob(Of FrmPOType)(Function(m) m.MnuTablesPOType, "DbGPOType", "SELECT DESCRIPT FROM POTYPE WHERE TYPECODE = 'STOCK'", "Stock orders", "TxtTypeCode", "STOCK", "TxtDescript", "Stock orders")
    End Sub

    <Fact>
    Public Sub GlCodeJob()
        TableJob(Of FrmGlCode)(Function(m) m.MnuTablesGLCode, "DbGLCode", "SELECT DESCRIPT FROM GCODE WHERE GLCODE = '4000'", "Sales", "TxtGlCode", "4000", "TxtDescript", "Sales")
    End Sub

    <Fact>
    Public Sub VehicleMakeJob()
        ' The make screen has one field. Its data check counts KENWORTH rows, so "1" is wanted,
        ' and the upper-cased comparison matches Kenworth typed into it.
        TableJob(Of FrmTrMake)(Function(m) m.MnuTablesVehicleMake, "DbGTrMake", "SELECT COUNT(*) FROM TRMAKE WHERE MAKE = 'KENWORTH'", "1", "TxtMake", "Kenworth")
    End Sub

    ''' <summary>A table screen from the menu: Add, Save, Exit. Under Mono closing checks the disabled
    ''' code box again, which may keep the screen open: it is then still usable (Add, Cancel), and
    ''' Exit pressed again closes it.</summary>
    Private Shared Sub AddSaveExit(Of T As Form)(ByVal item As Func(Of FrmMain, ToolStripMenuItem), ByVal ParamArray fields() As String)
        ' The screen stays open after the save, so Exit is the step under test here.
        Menu(item)
        Dim f As T = Open(Of T)()
        AddRec(f, fields)
        Ctl(Of Button)(f, "BtnExit").PerformClick()
        ' If Exit did not close the screen, Add and then Cancel show that it is still usable
        ' before Exit is tried again.
        If Not f.IsDisposed Then
            Ctl(Of Button)(f, "BtnAdd").PerformClick()
            Ctl(Of Button)(f, "BtnCancel").PerformClick()
        End If
        ' Exit is pressed up to two more times, with messages pumped after each press. A screen
        ' that has already closed is skipped, so no button of a disposed form is touched.
        For i = 1 To 2
            If Not f.IsDisposed Then Ctl(Of Button)(f, "BtnExit").PerformClick()
            Application.DoEvents()
        Next
        ' The screen must be disposed after at most three Exit presses.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub AddSaveExitClosesTheScreen()
        OpenCompany()
        Dim tb = Boxes()
        Try
            ' Two different screens are run one after another in the same company, each through
            ' add, save and exit.
            AddSaveExit(Of FrmTrMake)(Function(m) m.MnuTablesVehicleMake, "TxtMake", "Kenworth")
            AddSaveExit(Of FrmGlCode)(Function(m) m.MnuTablesGLCode, "TxtGlCode", "4000", "TxtDescript", "Sales")
            ' Any box whose text contains "Table is closed" fails the test, whichever screen
            ' raised it.
            Assert.DoesNotContain(Said, Function(s) s.Contains("Table is closed"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CellProviderJob()
        ' The cell provider screen has three fields. The SMTP domain is the value read back from
        ' the data file.
        TableJob(Of FrmCellProv)(Function(m) m.MnuTablesCellProvider, "DbGCellProv", "SELECT ATSMTP FROM CELLPROV WHERE CELLPROVIDER = 'ROGERS'", "pcs.rogers.com", "TxtCellProvider", "ROGERS", "TxtCompany", "Rogers", "TxtAtSmtp", "pcs.rogers.com")
    End Sub

    <Fact>
    Public Sub SmsMessageJob()
        TableJob(Of FrmTxtMsg)(Function(m) m.MnuTablesTxtMessages, "DbGTxtMsg", "SELECT TEXTMESSAGE FROM TXTMSG WHERE TXTMSGCODE = 'READY'", "Your truck is ready", "TxtTxtMsgCode", "READY", "TxtTextMessage", "Your truck is ready")
    End Sub

    <Fact>
    Public Sub WorkOrderRequestJob()
        ' The menu item's name is used as it stands in the main window.
        TableJob(Of FrmWOTable)(Function(m) m.MnuTablesWorkOrderRequets, "DbGWoReq", "SELECT JOBDET FROM WREQUEST WHERE WREQID = 'OIL'", "Oil change", "TxtWReqId", "OIL", "TxtJobDet", "Oil change")
    End Sub
    <Fact>
    Public Sub EmployeeJob()
        OpenCompany()
        Dim tb = Boxes()
        ' The date is typed in the current culture's short date form ("d"), the same form the date
        ' edit reads. The stored date is then compared with this value.
        Dim dStart = New Date(2020, 3, 15)
        Try
            Run(Of FrmEmployee)(Function(m) m.MnuTablesEmployee,
                                Sub(f)
                                    ' The employee list's Add opens EmpEdit. A rate typed as 32.50
                                    ' must be stored as 32.5 in STAFF.
                                    EditRec(Of EmpEdit)(f, "BtnAdd", "TxtId", "JS", "TxtLastName", "Smith", "C1NHourRate", "32.50", "C1DStartDate", dStart.ToString("d"))
                                    ' The new employee is expected in the first row of the list
                                    ' while the screen is still open.
                                    Assert.Equal("JS", Ctl(Of C1TrueDBGrid)(f, "DbGEmp")(0, 0).ToString.Trim)
                                End Sub)
            Assert.Equal(32.5, CDbl(Scalar("SELECT HOURRATE FROM STAFF WHERE ID = 'JS'")))
            Assert.Equal(dStart, CDate(Scalar("SELECT STARTDATE FROM STAFF WHERE ID = 'JS'")))
            Run(Of FrmEmployee)(Function(m) m.MnuTablesEmployee,
                                Sub(f) Assert.Equal({"JS", "Smith"}, Shown(Of EmpEdit)(f, "TxtId", "TxtLastName")))
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub EmployeeHoursDatedBeforeTheListSave()
        OpenCompany()
        Dim tb = Boxes()
        ' fault is captured outside the dialog, so an exception thrown inside it can be asserted
        ' after the screen closes.
        Dim fault As Exception = Nothing
        Try
            ' An hourly rate of 30 is seeded so the saved hours give a known total: 2 hours × 30 =
            ' 60.
            Exec("INSERT INTO STAFF (ID, LASTNAME, HOURRATE) VALUES ('JS', 'Smith', 30)")
            Run(Of FrmEmployee)(Function(m) m.MnuTablesEmployee,
                                Sub(f)
                                    Answer(Of EmpNH)(Sub(d)
                                                         ' Record.Exception catches anything the Add, the
                                                         ' typing or the Save throws, rather than letting it
                                                         ' escape from inside the dialog's handler.
                                                         fault = Record.Exception(Sub()
                                                                                      Ctl(Of Button)(d, "BtnAdd").PerformClick()
                                                                                      Type(Ctl(Of Control)(d, "C1NHours"), "2")
                                                                                      ' The hours are dated 200 days ago, which is earlier
                                                                                      ' than the list was saved, as the test's name says.
                                                                                      Type(Ctl(Of Control)(d, "C1DHourDate"), Now.Date.AddDays(-200).ToString("d"))
                                                                                      Ctl(Of Button)(d, "BtnSave").PerformClick()
                                                                                  End Sub)
                                                         ' The hours dialog is disposed whether or not the
                                                         ' save raised an exception.
                                                         d.Dispose()
                                                     End Sub)
                                    ' The employee screen's own menu item opens the hours dialog.
                                    ' Its handler was registered just above.
                                    f.MnuEmpTime.PerformClick()
                                End Sub)
            Assert.Null(fault)
            ' The stored total must be 60, that is 2 hours at the seeded rate of 30.
            Assert.Equal(60.0, CDbl(Scalar("SELECT TOTAL FROM EMPHOURS WHERE EMPID = 'JS'")))
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub VendorJob()
        OpenCompany()
        Dim tb = Boxes()
        Try
            Run(Of FrmVendor)(Function(m) m.MnuTablesVendor,
                              Sub(f) EditRec(Of Vendor)(f, "BtnAdd", "TxtVendor", "ACME", "TxtName", "Acme Parts"))
            ' The trim allows for a padded fixed-width NAME column.
            Assert.Equal("Acme Parts", Scalar("SELECT NAME FROM VENDOR WHERE VENDOR = 'ACME'").ToString.Trim)
            Run(Of FrmVendor)(Function(m) m.MnuTablesVendor,
                              Sub(f)
                                  Assert.Equal("ACME", Ctl(Of C1TrueDBGrid)(f, "DbGVendor")(0, 0).ToString.Trim)
                                  ' Enter on the list (WM_KEYDOWN, as the window system hands it to the grid) opens the record too.
                                  Dim g = Ctl(Of C1TrueDBGrid)(f, "DbGVendor"), cName As String = Nothing
                                  Answer(Of Vendor)(Sub(d)
                                                        cName = d.Controls.Find("TxtName", True)(0).Text
                                                        ' Cancel closes the vendor dialog without saving.
                                                        ' Only the name it showed is kept in cName.
                                                        d.DialogResult = DialogResult.Cancel
                                                    End Sub)
                                  ' The grid is focused first, as it would hold focus when a user
                                  ' presses Enter on it.
                                  g.Focus()
                                  ' MethodInfo.Invoke on the virtual WndProc runs the grid's own
                                  ' override. The message is built with the grid's handle, so the
                                  ' grid treats it as its own key press.
                                  GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {Message.Create(g.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)})
                                  Application.DoEvents()
                                  ' The dialog opened by Enter must show the vendor's stored name.
                                  Assert.Equal("Acme Parts", cName)
                                  ' Edit must open the same record that Enter opened.
                                  Assert.Equal({"ACME", "Acme Parts"}, Shown(Of Vendor)(f, "TxtVendor", "TxtName"))
                              End Sub)
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub LabourRatesJob()
        OpenCompany()
        Dim tb = Boxes()
        Try
            Run(Of FrmLabour)(Function(m) m.MnuTablesLabourRates,
                              Sub(f) EditRec(Of LabEdit)(f, "BtnAdd", "TxtLabNo", "BRAKE", "TxtDescription", "Brake job", "C1NPrice", "95.00", "C1NHours", "1.5"))
            Assert.Equal(95.0, CDbl(Scalar("SELECT PRICE FROM LABOUR WHERE LABNO = 'BRAKE'")))
            Assert.Equal(1.5, CDbl(Scalar("SELECT HOURS FROM LABOUR WHERE LABNO = 'BRAKE'")))
            Run(Of FrmLabour)(Function(m) m.MnuTablesLabourRates,
                              Sub(f)
                                  Assert.Equal("BRAKE", Ctl(Of C1TrueDBGrid)(f, "DbGLab")(0, 0).ToString.Trim)
                                  ' The edit dialog of the first listed rate must show its code
                                  ' and description.
                                  Assert.Equal({"BRAKE", "Brake job"}, Shown(Of LabEdit)(f, "TxtLabNo", "TxtDescription"))
                              End Sub)
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub LabourRateKeepsGstUnticked()
        OpenCompany()
        Dim tb = Boxes()
        Try
            Run(Of FrmLabour)(Function(m) m.MnuTablesLabourRates,
                              Sub(f)
                                  Answer(Of LabEdit)(Sub(d)
                                                         Type(d.Controls.Find("TxtLabNo", True)(0), "DIAG")
                                                         Type(d.Controls.Find("TxtDescription", True)(0), "Diagnose")
                                                         Type(d.Controls.Find("C1NPrice", True)(0), "80.00")
                                                         ' The tick is cleared by setting Checked directly,
                                                         ' because a check box has no text that Type could
                                                         ' set.
                                                         CType(d.Controls.Find("ChkChgGST", True)(0), CheckBox).Checked = False
                                                         Ctl(Of Button)(d, "BtnSave").PerformClick()
                                                         Application.DoEvents()
                                                         ' A dialog kept open after Save is disposed, so the
                                                         ' list's Add click can return.
                                                         If d.Visible Then d.Dispose()
                                                     End Sub)
                                  Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                  Application.DoEvents()
                              End Sub)
            ' The saved rate must keep the tick cleared, so CHGGST reads False.
            Assert.False(CBool(Scalar("SELECT CHGGST FROM LABOUR WHERE LABNO = 'DIAG'")))
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PartsCategoryJob()
        OpenCompany()
        Dim tb = Boxes()
        Try
            Run(Of FrmPartCat)(Function(m) m.MnuTablesPartsCategory,
                               Sub(f) EditRec(Of EditPartCat)(f, "BtnAdd", "TxtCatCode", "FILTERS", "TxtCatDesc", "Filters", "C1NPMarkup", "25"))
            Assert.Equal("Filters", Scalar("SELECT CATDESC FROM PARTCAT WHERE CATCODE = 'FILTERS'").ToString.Trim)
            Run(Of FrmPartCat)(Function(m) m.MnuTablesPartsCategory,
                               Sub(f)
                                   Assert.Equal("FILTERS", Ctl(Of C1TrueDBGrid)(f, "DbGPartCat")(0, 0).ToString.Trim)
                                   Assert.Equal({"FILTERS", "Filters"}, Shown(Of EditPartCat)(f, "TxtCatCode", "TxtCatDesc"))
                               End Sub)
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PartsInventoryJob()
        OpenCompany()
        ' Boxes are answered No here, because the parts dialog asks whether to add another item
        ' after a save. Answering No lets it close after one part.
        Dim tb = Boxes(DialogResult.No)
        Try
            Run(Of FrmParts)(Function(m) m.MnuTablesPartsInventory,
                             Sub(f) EditRec(Of PartEdit)(f, "BtnAdd", "TxtPartNo", "OF100", "TxtDesc", "Oil filter", "C1NCost", "4.25", "C1NPrice", "9.99"))
            ' Price 9.99 and cost 4.25 must be stored as typed.
            Assert.Equal(9.99, CDbl(Scalar("SELECT PRICE FROM PARTS WHERE PARTNO = 'OF100'")))
            Assert.Equal(4.25, CDbl(Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'OF100'")))
            Run(Of FrmParts)(Function(m) m.MnuTablesPartsInventory,
                             Sub(f)
                                 Assert.Equal("OF100", Ctl(Of C1TrueDBGrid)(f, "DbGPart")(0, 0).ToString.Trim)
                                 Assert.Equal({"OF100", "Oil filter"}, Shown(Of PartEdit)(f, "TxtPartNo", "TxtDesc"))
                             End Sub)
            ' Exactly one box must have appeared, the add-another question. Any other box would
            ' make Said differ from this one-entry array.
            Assert.Equal({"Add Another Parts Inventory Item: Add Another Parts Inventory Item?"}, Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CustomerJob()
        OpenCompany()
        Dim tb = Boxes()
        Dim dExp = New Date(2027, 6, 30)
        Try
            Run(Of LookCust)(Function(m) m.MnuCustomer,
                             Sub(f)
                                 ' A labour rate of 85.50 and a licence expiry date are typed into
                                 ' the new customer.
                                 EditRec(Of CustEdit)(f, "BtnAdd", "TxtCust_Id", "SMITH", "TxtCompany", "Smith Trucking", "C1NLabRate", "85.50", "C1DDlExp", dExp.ToString("d"))
                                 Assert.Equal("SMITH", Ctl(Of C1TrueDBGrid)(f, "DbgCust")(0, 0).ToString.Trim)
                             End Sub)
            Assert.Equal(85.5, CDbl(Scalar("SELECT LABRATE FROM CUSTOMER WHERE CUST_ID = 'SMITH'")))
            Assert.Equal(dExp, CDate(Scalar("SELECT DLEXP FROM CUSTOMER WHERE CUST_ID = 'SMITH'")))
            ' The second opening uses the Tables menu's customer item rather than the Customer
            ' menu, so both items are checked to open the same list.
            Run(Of LookCust)(Function(m) m.MnuTablesCustomer,
                             Sub(f) Assert.Equal({"SMITH", "Smith Trucking"}, Shown(Of CustEdit)(f, "TxtCust_Id", "TxtCompany")))
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub
    ''' <summary>The Customer menu, a customer highlighted, one of its screens (vehicles, documents,
    ''' messages) opened from its button.</summary>
    Private Shared Sub FromCustomer(Of T As Form)(ByVal cButton As String, ByVal act As Action(Of T))
        ' The customer list is opened through Run, so it is closed even when the inner screen
        ' fails.
        Run(Of LookCust)(Function(m) m.MnuCustomer,
                         Sub(f)
                             Dim done As Boolean
                             ' The inner screen's handler is registered before its button is
                             ' pressed on the list.
                             Answer(Of T)(Sub(s)
                                              Try
                                                  act(s)
                                              Finally
                                                  s.Dispose()
                                                  done = True
                                              End Try
                                          End Sub)
                             ' The button acts on the highlighted customer. Tests seed one
                             ' customer, SMITH, so that is the record the list starts on.
                             Ctl(Of Button)(f, cButton).PerformClick()
                             ' done must already be set when the click returns, which holds only
                             ' when the inner screen was shown modal and is now closed.
                             Assert.True(done)
                         End Sub)
    End Sub

    <Fact>
    Public Sub CustomerVehicleJob()
        OpenCompany()
        Dim tb = Boxes()
        Dim dMv = New Date(2026, 9, 1)
        Try
            ' SMITH is seeded, so the vehicle screen has a customer for the truck.
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('SMITH', 'Smith Trucking')")
            ' The truck is added with a mileage of 120000 and an MV date typed in the short date
            ' form.
            FromCustomer(Of CustTruck)("BtnTrucks", Sub(f) EditRec(Of EditTruck)(f, "BtnAdd", "TxtUnitNo", "U1", "TxtModel", "W900", "C1NMileage", "120000", "C1DMVDate", dMv.ToString("d")))
            ' The truck is looked up by both customer and unit number. Mileage must come back as
            ' 120000.
            Assert.Equal(120000.0, CDbl(Scalar("SELECT MILEAGE FROM TRUCK WHERE CUST_ID = 'SMITH' AND UNITNO = 'U1'")))
            Assert.Equal(dMv, CDate(Scalar("SELECT MVDATE FROM TRUCK WHERE CUST_ID = 'SMITH' AND UNITNO = 'U1'")))
            FromCustomer(Of CustTruck)("BtnTrucks", Sub(f)
                                                        ' The unit number is in column 1 of the truck list,
                                                        ' not column 0.
                                                        Assert.Equal("U1", Ctl(Of C1TrueDBGrid)(f, "DbGTruck")(0, 1).ToString.Trim)
                                                        Assert.Equal({"U1", "W900"}, Shown(Of EditTruck)(f, "TxtUnitNo", "TxtModel"))
                                                    End Sub)
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CustomerDocumentJob()
        OpenCompany()
        Dim tb = Boxes()
        ' An 8×8 bitmap is written into the company's data folder, so the document record points
        ' to a real image file.
        Dim cFile = IO.Path.Combine(SysVar.iDataFilePath, "licence.bmp")
        Call New System.Drawing.Bitmap(8, 8).Save(cFile)
        Try
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('SMITH', 'Smith Trucking')")
            ' The file comes from the Browse dialog, which puts its path in the (upper-casing) box as it is.
            FromCustomer(Of FrmCustDoc)("BtnDocs", Sub(f)
                                                       ' The document dialog's handler fills its file, name
                                                       ' and date, then saves.
                                                       Answer(Of EdCustDoc)(Sub(d)
                                                                                Ctl(Of TextBox)(d, "TxtFileName").Text = cFile
                                                                                Type(Ctl(Of TextBox)(d, "TxtDocName"), "Licence")
                                                                                Type(Ctl(Of C1.Win.C1Input.C1DateEdit)(d, "C1DDocDate"), New Date(2026, 1, 5).ToString("d"))
                                                                                Ctl(Of Button)(d, "BtnSave").PerformClick()
                                                                            End Sub)
                                                       ' Add on the documents screen opens the document
                                                       ' dialog set up just above.
                                                       Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                                   End Sub)
            ' The saved document's date must be the one typed, 5 January 2026.
            Assert.Equal(New Date(2026, 1, 5), CDate(Scalar("SELECT DOCDATE FROM CUSTDOC WHERE CUST_ID = 'SMITH'")))
            ' The reopened documents screen's edit dialog must show the document name.
            FromCustomer(Of FrmCustDoc)("BtnDocs", Sub(f) Assert.Equal({"Licence"}, Shown(Of EdCustDoc)(f, "TxtDocName")))
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CustomerMessageJob()
        OpenCompany()
        Dim tb = Boxes()
        Try
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('SMITH', 'Smith Trucking')")
            ' The message type is typed into the combo box's text, as NOTES, and saved with the
            ' note text.
            FromCustomer(Of FrmCustComm)("BtnMessages", Sub(f) EditRec(Of FrmCorrespond)(f, "BtnAdd", "CmbMsgType", "NOTES", "TxtMessage", "Called about brakes"))
            Assert.Equal("Called about brakes", Scalar("SELECT MSGTEXT FROM CUSTMSG WHERE CUST_ID = 'SMITH' AND MSGTYPE = 'NOTES'").ToString.Trim)
            ' The message text is in column 3 of the customer's message list.
            FromCustomer(Of FrmCustComm)("BtnMessages", Sub(f) Assert.Equal("Called about brakes", Ctl(Of C1TrueDBGrid)(f, "DbGCustMsg")(0, 3).ToString.Trim))
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub VehicleLienHolderShowsItsRecord()
        OpenCompany()
        Dim tb = Boxes()
        Try
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('SMITH', 'Smith Trucking')")
            ' Truck 7 belongs to SMITH, lien holder 3 is on truck 7, and invoice 1001 names holder
            ' 3 through LEINID.
            Exec("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO) VALUES (7, 'SMITH', 'U1')")
            Exec("INSERT INTO TROWN (TROWNID, TRUCKID, COMPANY) VALUES (3, 7, 'First Bank')")
            Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, LEINID) VALUES (1001, 'SMITH', 3)")
            FromCustomer(Of CustTruck)("BtnTrucks", Sub(f)
                                                        Answer(Of FrmTrOwn)(Sub(o)
                                                                                ' The lien-holder screen must show holder 3's
                                                                                ' company and list invoice 1001 as its first item.
                                                                                Assert.Equal("First Bank", Ctl(Of TextBox)(o, "TxtCompany").Text)
                                                                                Assert.Equal("1001", Ctl(Of ListBox)(o, "LstInvoice").Items(0).ToString)
                                                                                o.Dispose()
                                                                            End Sub)
                                                        ' The truck screen's own menu item opens the
                                                        ' lien-holder screen for the current truck.
                                                        f.MnuTruckOwners.PerformClick()
                                                    End Sub)
            Assert.Empty(Said)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub VehicleLienHolderDeleteRemovesTheSelectedHolder()
        OpenCompany()
        Dim tb = Boxes()
        Try
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('SMITH', 'Smith Trucking')")
            Exec("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO) VALUES (7, 'SMITH', 'U1')")
            ' Two holders are on the same truck. The assertions expect holder 3, and not holder 5,
            ' to be the one deleted.
            Exec("INSERT INTO TROWN (TROWNID, TRUCKID, COMPANY, CITY) VALUES (3, 7, 'Alpha Bank', 'Toronto')")
            Exec("INSERT INTO TROWN (TROWNID, TRUCKID, COMPANY, CITY) VALUES (5, 7, 'Beta Bank', 'Ottawa')")
            FromCustomer(Of CustTruck)("BtnTrucks", Sub(f)
                                                        Answer(Of FrmTrOwn)(Sub(o)
                                                                                ' Boxes are answered Yes, so a delete confirmation
                                                                                ' goes ahead.
                                                                                Ctl(Of Button)(o, "BtnDel").PerformClick()
                                                                                o.Dispose()
                                                                            End Sub)
                                                        f.MnuTruckOwners.PerformClick()
                                                    End Sub)
            ' Only holder 3 is removed, and holder 5 stays on file.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TROWN WHERE TROWNID = 3")))
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TROWN WHERE TROWNID = 5")))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseOrderLineOfAPartAnotherUserHoldsIsNotReceived()
        OpenCompany()
        ' Boxes are answered No, so any further question the receive step asks after the lock
        ' failure is declined.
        Dim tb = Boxes(DialogResult.No)
        Try
            Exec("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Exec("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 1, 1, 5, 9, 1)")
            ' The order date is written in the form the database expects, through the program's
            ' own date function.
            Exec("INSERT INTO PO (PONUM, VENDOR, PODATE, COMPLETE) VALUES (7, 'ACME', '" & SysFunc.RetDBFromDateFormatTime(Now.Date) & "', 0)")
            ' The order line wants 2 parts at 6.5 each, a total of 13, with none received yet, so
            ' a receipt would raise QTYREC and the stock.
            Exec("INSERT INTO PODET (PONUM, PODETID, VENDOR, PARTNO, QTY, QTYOUT, QTYREC, PRICE, TOTAL, COMPLETE) VALUES (7, 70, 'ACME', 'P1', 2, 2, 0, 6.5, 13, 0)")
            ' Another user holds P1 from here until other.Close() below, so every save in between
            ' meets the lock.
            Dim other = PartsTests.HoldPart("P1")
            Dim m As New FrmMain
            ' All nested handlers are registered before the menu click. Each modal screen then
            ' opens the next one from inside its handler, and each inner screen is answered as it
            ' appears.
            Answer(Of POHeader)(Sub(f)
                                    Answer(Of PoInAdj)(Sub(r)
                                                           Ctl(Of Button)(r, "BtnSave").PerformClick()
                                                           ' A receive dialog left open by the failed save is
                                                           ' cancelled, so BtnReceive can return.
                                                           If r.Visible Then Ctl(Of Button)(r, "BtnCancel").PerformClick()
                                                       End Sub)
                                    Ctl(Of Button)(f, "BtnReceive").PerformClick()
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsPO.PerformClick()
            ' The hold is released only after the main menu's click has returned, that is after
            ' all the screens have closed.
            other.Close()
            ' Neither the receipt, the stock nor the order line changes while the part is held.
            Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM INADJ"))
            Assert.Equal(1L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(0L, Scalar("SELECT QTYREC FROM PODET WHERE PODETID = 70"))
            ' The box caption must begin with "Record lock failed:", because Said entries start
            ' with the caption.
            Assert.Contains(Said, Function(b) b.StartsWith("Record lock failed:"))
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub AdjustmentOfAPartAnotherUserHoldsIsNotSaved()
        OpenCompany()
        Dim tb = Boxes(DialogResult.No)
        Try
            ' Stock is seeded at 3, so an adjustment of -1 would show as 2 if it were saved.
            Exec("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 3, 3, 5, 9, 1)")
            Dim other = PartsTests.HoldPart("P1")
            Dim m As New FrmMain
            Answer(Of FrmParts)(Sub(f)
                                    Answer(Of FrmInAdj)(Sub(i)
                                                            Answer(Of PartAdj)(Sub(a)
                                                                                   ' The adjustment quantity is typed as -1, a removal
                                                                                   ' of one part.
                                                                                   Type(Ctl(Of Control)(a, "C1NQty"), "-1")
                                                                                   Ctl(Of Button)(a, "BtnSave").PerformClick()
                                                                                   ' An adjustment dialog still open after the refused
                                                                                   ' save is cancelled, so BtnAdjust returns.
                                                                                   If a.Visible Then Ctl(Of Button)(a, "BtnCancel").PerformClick()
                                                                               End Sub)
                                                            Ctl(Of Button)(i, "BtnAdjust").PerformClick()
                                                            Ctl(Of Button)(i, "BtnExit").PerformClick()
                                                        End Sub)
                                    ' The parts screen's Adj button opens the adjustment list,
                                    ' whose handler is registered above.
                                    Ctl(Of Button)(f, "BtnAdj").PerformClick()
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsInventory.PerformClick()
            other.Close()
            ' Neither the adjustment nor the stock changes while the part is held.
            Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM INADJ"))
            ' Stock stays at the seeded 3 while the part is held.
            Assert.Equal(3L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Contains(Said, Function(b) b.StartsWith("Record lock failed:"))
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub
End Class
