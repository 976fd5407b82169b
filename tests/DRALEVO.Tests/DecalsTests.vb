''' <summary>
''' MVI decals, service reminders, appointments and the e-mail jobs, run from the main window's
''' menu as a user runs them.
''' </summary>
Public Class DecalsTests

    ''' <summary>
    ''' Answers every message box that opens while it runs: keeps its text and presses the button
    ''' named in Reply (or the first one when that button is not there).
    ''' </summary>
    Private Class Boxes
        Implements IDisposable
        ''' <summary>
        ''' Texts of the boxes answered so far, oldest first; tests look in it for the messages they
        ''' expect and for any containing "Error".
        ''' </summary>
        Public ReadOnly Seen As New List(Of String)
        ''' <summary>
        ''' Compared with each button's caption after "&amp;" mnemonic marks are removed, so "Yes"
        ''' matches a button captioned "&amp;Yes".
        ''' </summary>
        Public Reply As String = "Yes"
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread and only while a message loop runs, which a
        ''' message box's own modal loop provides; every 150 ms it looks for an open box.
        ''' </summary>
        Private ReadOnly tm As New Timer With {.Interval = 150}

        Public Sub New()
            AddHandler tm.Tick, Sub()
                                    ' OpenForms is copied with ToList first because pressing a
                                    ' button closes the box and changes OpenForms, which would
                                    ' break an enumeration running over it directly.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                            ' The message text is read by reflection from the box
                                            ' form's private msgbox_text field, as the form offers
                                            ' no public property for it.
                                            Seen.Add(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f).ToString)
                                            Dim aBtn = f.Controls.OfType(Of Button).ToList()
                                            Dim b = aBtn.FirstOrDefault(Function(x) x.Text.Replace("&", "") = Reply)
                                            ' With no button of that caption the first button is
                                            ' pressed instead, so an unexpected box is still
                                            ' dismissed rather than blocking the test.
                                            If b Is Nothing Then b = aBtn.First()
                                            b.PerformClick()
                                        End If
                                    Next
                                End Sub
            tm.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Once the timer is disposed no further boxes are answered, so each Using block must
            ' enclose every step that can show one.
            tm.Dispose()
        End Sub
    End Class

    ''' <summary>Answer, and then closes the screen if the action left it open, so no test hangs.</summary>
    Private Shared Sub Act(Of T As Form)(ByVal act As Action(Of T))
        ' An exception from the action still reaches the cancel in Finally; setting DialogResult
        ' on a form shown with ShowDialog hides it and ends its modal loop, so the click that
        ' opened it can return.
        Answer(Of T)(Sub(f)
                         Try
                             act(f)
                         Finally
                             If Not f.IsDisposed AndAlso f.Visible Then f.DialogResult = DialogResult.Cancel
                         End Try
                     End Sub)
    End Sub

    ''' <summary>
    ''' Each customer gets the same contact, phone and ACTIVE = 1; tests pass an empty e-mail for
    ''' customers that need no address. Values go in as command parameters, so quotes in names need
    ''' no escaping.
    ''' </summary>
    Private Shared Sub AddCustomer(ByVal cCode As String, ByVal cName As String, ByVal cEmail As String)
        Dim cmd As New VistaDB.Provider.VistaDBCommand("INSERT INTO CUSTOMER (CUST_ID, COMPANY, CONTACT, PHONE, EMAIL, ACTIVE) VALUES (@C, @N, 'Pat', '9025550100', @E, 1)", SysVar.TConn)
        cmd.Parameters.AddWithValue("@C", cCode)
        cmd.Parameters.AddWithValue("@N", cName)
        cmd.Parameters.AddWithValue("@E", cEmail)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Reads cell text by column name for each row of the grid's first split, in display order,
    ''' trimmed so surrounding spaces do not affect comparisons; an empty grid gives an empty list.
    ''' </summary>
    Private Shared Function GridValues(ByVal g As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal cCol As String) As List(Of String)
        Dim aList As New List(Of String)
        For i As Integer = 0 To g.Splits(0).Rows.Count - 1
            aList.Add(g(i, cCol).ToString.Trim)
        Next
        Return aList
    End Function

    <Fact>
    Public Sub DecalPurchasedAndAssignedShowsInExpiryLists()
        ' CloseCompany sits in Finally so a failed assertion still closes the company data before
        ' the next test, which runs after this one and shares SysVar.
        OpenCompany()
        Try
            AddCustomer("CUST1", "Harbour Haulage", "")
            Dim m As New FrmMain
            ' Created before any menu click so every message box shown along the way is answered
            ' Yes and recorded.
            Using bx As New Boxes
                ' Purchase three decals.
                Act(Of EditOrder)(Sub(f)
                                         f.TxtOrderNum.Text = "PO100"
                                         f.C1DPurchDate.Value = Now.Date
                                         f.TxtFromDecal.Text = "AB001500"
                                         ' The range is inclusive: 1500, 1501 and 1502 give the
                                         ' three decals the count below expects.
                                         f.TxtToDecal.Text = "AB001502"
                                         f.BtnSave.PerformClick()
                                     End Sub)
                Act(Of FrmDecPurch)(Sub(f)
                                           f.BtnSave.PerformClick()
                                           f.BtnExit.PerformClick()
                                       End Sub)
                m.MnuDecalPurchase.PerformClick()
                Assert.Equal(3L, CLng(Scalar("SELECT COUNT(*) FROM DECINV WHERE ORDERNUM = 'PO100'")))

                ' Assign the middle one to the customer's truck, expiring in 5 days.
                m.MnuDecalAssignDecal.PerformClick()
                ' The inventory screen is still open after the click returns, so it is taken from
                ' OpenForms; DoEvents lets queued messages run before its rows are read.
                Dim inv = Application.OpenForms.OfType(Of FrmDecInvent).First()
                Application.DoEvents()
                ' Row index of AB001501 as the grid orders it; selecting that row makes Edit below
                ' work on this decal. IndexOf gives -1 if the decal is missing.
                Dim nRow = GridValues(inv.DbGDecals, "DECAL").IndexOf("AB001501")
                inv.DbGDecals.Row = nRow
                Act(Of EditDecal)(Sub(f)
                                         f.TxtCust_Id.Text = "CUST1"
                                         f.TxtVeh_Id.Text = "1FUJA6CV47LX12345"
                                         f.TxtUnitNo.Text = "U12"
                                         ' Five days ahead falls inside the today-to-30-days range
                                         ' the range report uses below.
                                         f.C1DMVDate.Value = Now.Date.AddDays(5)
                                         f.BtnSave.PerformClick()
                                     End Sub)
                ' Edit opens the decal editor for the selected row, which the EditDecal handler
                ' above fills in; Act does not close the inventory screen, so it is disposed here.
                inv.BtnEdit.PerformClick()
                inv.Dispose()
                Assert.Equal("CUST1", Scalar("SELECT CUST_ID FROM DECINV WHERE DECAL = 'AB001501'").ToString.Trim)

                ' Both expiry lists show it.
                Dim aDecal As List(Of String) = Nothing
                Act(Of FrmDecal)(Sub(f)
                                        aDecal = GridValues(f.DbGTruck, "DECALNO")
                                        f.BtnExit.PerformClick()
                                    End Sub)
                m.MnuDecaltoExpire.PerformClick()
                Assert.Equal({"AB001501"}, aDecal)

                Dim aTruck As List(Of String) = Nothing
                Dim cCompany As String = Nothing
                Act(Of FrmDispDecal)(Sub(f)
                                            f.C1DFromDate.Value = Now.Date
                                            f.C1DToDate.Value = Now.Date.AddDays(30)
                                            f.TxtCust_Code.Text = "CUST1"
                                            f.BtnLoad.PerformClick()
                                            aTruck = GridValues(f.DbGTruck, "DECAL")
                                            ' Column 7 is read by position as the company name, so
                                            ' a change in the grid's column order breaks this
                                            ' check.
                                            cCompany = f.DbGTruck.Columns(7).CellText(0).Trim
                                            f.BtnExit.PerformClick()
                                        End Sub)
                m.MnuDecalExpiryRange.PerformClick()
                Assert.Equal({"AB001501"}, aTruck)
                Assert.Equal("Harbour Haulage", cCompany)
                Assert.Empty(bx.Seen.Where(Function(s) s.Contains("Error")))
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub AppointmentBookedShowsWhenSchedulerReopensAndIsRemoved()
        OpenCompany()
        Try
            AddCustomer("CUST1", "Harbour Haulage", "")
            Dim m As New FrmMain
            Using bx As New Boxes
                ' Set up before the scheduler handler creates the appointment, so it is waiting
                ' for the detail screen that comes with the new appointment.
                Act(Of SDetail)(Sub(f)
                                    f.TxtCustId.Text = "CUST1"
                                    f.TxtUnitNo.Text = "U12"
                                    f.TxtDescription.Text = "Brake inspection"
                                    f.BtnSave.PerformClick()
                                End Sub)
                Act(Of Schedule)(Sub(f)
                                     Ctl(Of C1.Win.C1Schedule.C1Schedule)(f, "C1Sch").CreateAppointment()
                                     ' The scheduler is closed through its File > Exit menu item
                                     ' rather than left to Act's cancel.
                                     DirectCast(Ctl(Of MenuStrip)(f, "MSMenu").Items("FileExit"), ToolStripMenuItem).DropDownItems("ExitToolStripMenuItem").PerformClick()
                                 End Sub)
                m.MnuAppointments.PerformClick()
                Assert.Equal("Brake inspection", Scalar("SELECT DESCRIPTION FROM SCHED WHERE CUST_ID = 'CUST1'").ToString.Trim)

                Dim aSeen As New List(Of String)
                ' The scheduler opened a second time reads the appointment back from storage; the
                ' expected text shows customer as subject, unit as location and description as
                ' body.
                Act(Of Schedule)(Sub(f)
                                     For Each a As C1.C1Schedule.Appointment In Ctl(Of C1.Win.C1Schedule.C1Schedule)(f, "C1Sch").DataStorage.AppointmentStorage.Appointments
                                         aSeen.Add(a.Subject.ToString.Trim & "/" & a.Location.ToString.Trim & "/" & a.Body.ToString.Trim)
                                     Next
                                     DirectCast(Ctl(Of MenuStrip)(f, "MSMenu").Items("FileExit"), ToolStripMenuItem).DropDownItems("ExitToolStripMenuItem").PerformClick()
                                 End Sub)
                m.MnuSystemScheduler.PerformClick()
                Assert.Equal({"CUST1/U12/Brake inspection"}, aSeen)

                ' Remove Appointments takes it away again.
                Act(Of RemSDetail)(Sub(f)
                                       ' With the to-date set to today and customer CUST1, the one
                                       ' appointment booked above must go, leaving SCHED empty and
                                       ' the removal message reporting one.
                                       f.DtpToDate.Value = Now.Date
                                       f.TxtCustId.Text = "CUST1"
                                       f.BtnRemove.PerformClick()
                                       f.BtnExit.PerformClick()
                                   End Sub)
                m.MnuSystemSchedulerRemove.PerformClick()
                Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM SCHED")))
                Assert.Contains("1 Appointment(s) Removed.", bx.Seen)
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
    ''' <summary>
    ''' A local SMTP sink on 127.0.0.1 (a port of its own): answers the client's commands and keeps
    ''' each message received (envelope recipients and data).
    ''' </summary>
    Private Class SmtpSink
        Implements IDisposable
        Public ReadOnly Mails As New List(Of String)
        ''' <summary>
        ''' Port 0 lets the system pick a free port, read back through Port once the listener has
        ''' started, so no fixed port is needed.
        ''' </summary>
        Private ReadOnly lst As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)

        Public Sub New()
            lst.Start()
            ' Sessions are served on a background thread, which does not keep the process alive
            ' once the tests end; clients are handled one after another, never two at once.
            Dim th As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
            th.Start()
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return DirectCast(lst.LocalEndpoint, Net.IPEndPoint).Port
            End Get
        End Property

        Private Sub Serve()
            Try
                While True
                    ' One client session: a 220 greeting, then each line is a command until QUIT
                    ' or the client closes. AutoFlush and CRLF line ends send each reply at once
                    ' in SMTP form.
                    Using c = lst.AcceptTcpClient(), st = c.GetStream(), rd As New IO.StreamReader(st), wr As New IO.StreamWriter(st) With {.AutoFlush = True, .NewLine = vbCrLf}
                        Dim sb As New Text.StringBuilder
                        wr.WriteLine("220 sink")
                        Dim cLine As String = rd.ReadLine()
                        While cLine IsNot Nothing
                            Dim cCmd As String = cLine.ToUpper
                            ' Commands are matched on the upper-cased line, so "quit" or "data" in
                            ' lower case are recognised too.
                            If cCmd.StartsWith("QUIT") Then
                                wr.WriteLine("221 bye")
                                Exit While
                            ElseIf cCmd.StartsWith("DATA") Then
                                wr.WriteLine("354 go on")
                                cLine = rd.ReadLine()
                                ' Message lines are collected until a line holding only ".", the
                                ' SMTP end-of-data marker.
                                While cLine IsNot Nothing AndAlso cLine <> "."
                                    sb.AppendLine(cLine)
                                    cLine = rd.ReadLine()
                                End While
                                SyncLock Mails
                                    ' Each stored mail is the RCPT lines seen before DATA followed
                                    ' by the data lines, so tests can check envelope recipients as
                                    ' well as headers and body. Mails is locked because this
                                    ' thread writes it while the test thread reads it.
                                    Mails.Add(sb.ToString)
                                End SyncLock
                                ' Clearing the buffer lets a second message in the same session
                                ' start with only its own recipients.
                                sb.Clear()
                                wr.WriteLine("250 queued")
                            Else
                                ' Every other command, EHLO and MAIL included, just gets 250; only
                                ' RCPT lines are kept.
                                If cCmd.StartsWith("RCPT") Then sb.AppendLine(cLine)
                                wr.WriteLine("250 ok")
                            End If
                            cLine = rd.ReadLine()
                        End While
                    End Using
                End While
            Catch ex As Exception
                ' The listener was stopped.
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the listener makes the waiting AcceptTcpClient throw, which ends Serve
            ' through its Catch; a sink disposed before sending leaves a port with no listener.
            lst.Stop()
        End Sub
    End Class

    ''' <summary>System > Set E-Mail Defaults: the outgoing server is the local sink.</summary>
    Private Shared Sub SetMailServer(ByVal m As FrmMain, ByVal nPort As Integer)
        ' The sender address is set in SysVar directly, not through the screen; a test that needs
        ' no address clears it after this call.
        SysVar.iUserEmail = "office@shop.test"
        Act(Of FrmSMTP)(Sub(f)
                            f.TxtEMailServer.Text = "127.0.0.1"
                            f.TxtSMTPUser.Text = "shop"
                            f.TxtSMTPPass.Text = "secret"
                            f.C1NSmTpPort.Value = nPort
                            f.BtnSave.PerformClick()
                        End Sub)
        m.MnuSystemEMailDef.PerformClick()
        ' The saved server must be in SYSVALUE, showing the screen stored its settings before any
        ' mail is sent.
        Assert.Equal("127.0.0.1", Scalar("SELECT EMAILSERVER FROM SYSVALUE").ToString.Trim)
    End Sub

    Private Shared Sub Exec(ByVal cSql As String)
        ' Call lets a method of a New expression be used as a statement in VB.
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub ReminderReachesTheCustomerByEmail()
        OpenCompany()
        Try
            AddCustomer("CUST1", "Harbour Haulage", "fleet@harbour.test")
            AddCustomer("CUST2", "Inland Freight", "ops@inland.test")
            ' Dates are written as 'yyyy-MM-dd HH:mm:ss' text, the form the VistaDB bridge's
            ' ParamValue gives the program's own date literals, so these entries fall due on
            ' today's date.
            Dim cDay As String = Now.Date.ToString("yyyy-MM-dd HH:mm:ss")
            Exec("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO, PLATENO, VEH_ID) VALUES (1, 'CUST1', 'U12', 'PL12', 'VIN12')")
            Exec("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO, PLATENO, VEH_ID) VALUES (2, 'CUST2', 'U77', 'PL77', 'VIN77')")
            Exec("INSERT INTO MAINTSCH (MAINTID, TRUCKID, SCHDATE, MAINTDESC) VALUES (1, 1, '" & cDay & "', 'Oil change due')")
            Exec("INSERT INTO MAINTSCH (MAINTID, TRUCKID, SCHDATE, MAINTDESC) VALUES (2, 2, '" & cDay & "', 'Brakes due')")
            Dim m As New FrmMain
            Using sk As New SmtpSink, bx As New Boxes
                SetMailServer(m, sk.Port)
                Act(Of FrmReminder)(Sub(f)
                                        ' Row 0 is CUST1's reminder, the first row as
                                        ' ReminderGridShowsCustomerAndDescription expects, so only
                                        ' that customer should be mailed.
                                        f.DbGRem.Row = 0
                                        f.BtnEmailOne.PerformClick()
                                        f.BtnExit.PerformClick()
                                    End Sub)
                m.MnuReminder.PerformClick()
                Assert.Contains("E-Mail Sent", bx.Seen)
                Assert.Single(sk.Mails)
                Assert.Contains("fleet@harbour.test", sk.Mails(0))
                Assert.Contains("U12", sk.Mails(0))
                Assert.Contains("Oil change due", sk.Mails(0))
                Assert.DoesNotContain("U77", sk.Mails(0))
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>Two customers' vehicles, each with a maintenance schedule entry due today.</summary>
    Private Shared Sub TwoReminders()
        AddCustomer("CUST1", "Harbour Haulage", "fleet@harbour.test")
        AddCustomer("CUST2", "Inland Freight", "ops@inland.test")
        Dim cDay As String = Now.Date.ToString("yyyy-MM-dd HH:mm:ss")
        ' A multi-row VALUES list inserts both trucks in one statement; each MAINTSCH row below
        ' points at one truck by TRUCKID.
        Exec("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO, PLATENO, VEH_ID) VALUES (1, 'CUST1', 'U12', 'PL12', 'VIN12'), (2, 'CUST2', 'U77', 'PL77', 'VIN77')")
        Exec("INSERT INTO MAINTSCH (MAINTID, TRUCKID, SCHDATE, MAINTDESC) VALUES (1, 1, '" & cDay & "', 'Oil change due'), (2, 2, '" & cDay & "', 'Brakes due')")
    End Sub

    ''' <summary>How many pixels of a cell, as the grid draws it, differ from the cell's background.</summary>
    Private Shared Function Ink(ByVal g As DataGridView, ByVal nCol As Integer, ByVal nRow As Integer) As Integer
        ' The whole grid is drawn to a bitmap so the check sees what the grid paints, not only the
        ' values it holds.
        Dim bmp As New Drawing.Bitmap(g.Width, g.Height)
        g.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, g.Width, g.Height))
        ' With cutOverflow False the full cell rectangle is taken; a cell not on screen gives an
        ' empty rectangle, the loops below do not run and the count is 0.
        Dim r = g.GetCellDisplayRectangle(nCol, nRow, False)
        Dim n As Integer = 0
        ' Insets of 2 pixels left and top and 3 right and bottom keep grid lines out: a 100 by 22
        ' cell at the origin checks x 2 to 97 and y 2 to 18, 96 × 17 = 1632 pixels.
        For x = r.Left + 2 To r.Right - 3
            For y = r.Top + 2 To r.Bottom - 3
                ' The inner top-right pixel is taken as the background; every pixel that differs
                ' from it counts as ink.
                If bmp.GetPixel(x, y) <> bmp.GetPixel(r.Right - 3, r.Top + 2) Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub ReminderGridShowsCustomerAndDescription()
        OpenCompany()
        Try
            TwoReminders()
            Dim aSeen As New List(Of String)
            Dim m As New FrmMain
            Act(Of FrmReminder)(Sub(f)
                                    For i As Integer = 0 To f.DbGRem.Splits(0).Rows.Count - 1
                                        For Each c In {"CUST_ID", "MAINTDESC"}
                                            Dim nInk = Ink(f.DbGRem, f.DbGRem.Columns(c).Index, i)
                                            ' A cell with text but no ink gets " (not drawn)", so
                                            ' a failure shows which cell the grid left blank.
                                            aSeen.Add(f.DbGRem.Columns(c).CellText(i).Trim & If(nInk > 0, "", " (not drawn)"))
                                        Next
                                    Next
                                    f.BtnExit.PerformClick()
                                End Sub)
            m.MnuReminder.PerformClick()
            ' Rows are expected in insertion order, CUST1 then CUST2, each giving customer then
            ' description.
            Assert.Equal({"CUST1", "Oil change due", "CUST2", "Brakes due"}, aSeen)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReminderEmailWithoutUserAddressReturnsToTheScreen()
        OpenCompany()
        Try
            TwoReminders()
            Dim m As New FrmMain
            Using sk As New SmtpSink, bx As New Boxes
                SetMailServer(m, sk.Port)
                ' Cleared after SetMailServer, which sets it, so the send runs with no user
                ' address.
                SysVar.iUserEmail = ""
                Dim lBack As Boolean = False
                Act(Of FrmReminder)(Sub(f)
                                        f.DbGRem.Row = 0
                                        f.BtnEmailOne.PerformClick()
                                        ' Read right after the send to record whether the reminder
                                        ' screen is still showing.
                                        lBack = f.Visible
                                        f.BtnExit.PerformClick()
                                    End Sub)
                m.MnuReminder.PerformClick()
                Assert.True(lBack)
                ' The send is still expected to go through with the empty user address.
                Assert.Contains("E-Mail Sent", bx.Seen)
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReminderMovedOutOfTheListedDatesLeavesAnEmptyList()
        OpenCompany()
        Try
            AddCustomer("CUST1", "Harbour Haulage", "fleet@harbour.test")
            Exec("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO, PLATENO, VEH_ID) VALUES (1, 'CUST1', 'U12', 'PL12', 'VIN12')")
            Exec("INSERT INTO MAINTSCH (MAINTID, TRUCKID, SCHDATE, MAINTDESC) VALUES (1, 1, '" & Now.Date.ToString("yyyy-MM-dd HH:mm:ss") & "', 'Oil change due')")
            Dim m As New FrmMain
            ' nRows stays -1 if the handler never ran; cErr stays empty when no exception was
            ' caught.
            Dim cErr As String = "", nRows As Integer = -1
            Using bx As New Boxes
                Act(Of FrmReminder)(Sub(f)
                                        ' Registered before Edit is clicked, so it is waiting for
                                        ' the maintenance editor; it is not wrapped by Act, so
                                        ' nothing forces the editor closed.
                                        Answer(Of EditMaint)(Sub(d)
                                                                 ' One month ahead moves the entry out of the dates
                                                                 ' the reminder list shows.
                                                                 d.C1DSchDate.Value = Now.Date.AddMonths(1)
                                                                 d.BtnSave.PerformClick()
                                                             End Sub)
                                        ' Any exception is caught and its type name kept, so the
                                        ' assertion below reports it instead of it escaping the
                                        ' handler.
                                        Try
                                            f.BtnEdit.PerformClick()
                                        Catch ex As Exception
                                            cErr = ex.GetType.Name
                                        End Try
                                        ' Read after the edit, so 0 means the list was reloaded
                                        ' without the moved entry.
                                        nRows = f.DbGRem.Splits(0).Rows.Count
                                        f.BtnExit.PerformClick()
                                    End Sub)
                m.MnuReminder.PerformClick()
            End Using
            Assert.Equal("", cErr)
            Assert.Equal(0, nRows)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub StatementsReachEachCustomerByEmail()
        OpenCompany()
        Try
            AddCustomer("CUST1", "Harbour Haulage", "fleet@harbour.test")
            AddCustomer("CUST2", "Inland Freight", "ops@inland.test")
            ' Invoices dated 60 days back, DUE, with the whole total still outstanding.
            Dim cDay As String = Now.Date.AddDays(-60).ToString("yyyy-MM-dd HH:mm:ss")
            For Each a In {New With {.Inv = 1001, .Cust = "CUST1", .Tot = 525.5}, New With {.Inv = 1002, .Cust = "CUST2", .Tot = 88.25}}
                ' A total of 525.5 stored here is expected below as $525.50 in the statement
                ' attachment.
                Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, INVDATE, STATUS, INVSTAT, VOID, BADDEBT, TOTAL, OUTSTAND) VALUES (" & a.Inv & ", '" & a.Cust & "', '" & cDay & "', 'DUE', 'CLOSED', 0, 0, " & a.Tot & ", " & a.Tot & ")")
            Next
            Dim m As New FrmMain
            Using sk As New SmtpSink, bx As New Boxes
                SetMailServer(m, sk.Port)
                Act(Of PrEmailOutStand)(Sub(f)
                                            f.BtnLoad.PerformClick()
                                            f.BtnSelectAll.PerformClick()
                                            f.BtnEmail.PerformClick()
                                            f.BtnExit.PerformClick()
                                        End Sub)
                m.MnuReportsEmailOutStandingList.PerformClick()
                Assert.Contains("E-Mail(s) sent to server for delivery", bx.Seen)
                Assert.Equal(2, sk.Mails.Count)
                ' Single also fails when an address appears in both mails or in none, so each
                ' customer must get exactly one message.
                Dim cOne = sk.Mails.Single(Function(x) x.Contains("fleet@harbour.test"))
                Dim cTwo = sk.Mails.Single(Function(x) x.Contains("ops@inland.test"))
                Assert.Contains("1001", Attached(cOne))
                Assert.Contains("$525.50", Attached(cOne))
                Assert.DoesNotContain("1002", Attached(cOne))
                Assert.Contains("1002", Attached(cTwo))
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub InvoiceSmsTextReachesTheCustomersCellGateway()
        OpenCompany()
        Try
            AddCustomer("CUST1", "Harbour Haulage", "")
            ' The cell number followed by the provider's ATSMTP suffix makes the gateway recipient
            ' checked below.
            Exec("UPDATE CUSTOMER SET CELLNO = '9025550199', CELLPROVIDER = 'ACME CELL' WHERE CUST_ID = 'CUST1'")
            Exec("INSERT INTO CELLPROV (CELLPROVIDER, ATSMTP, COMPANY) VALUES ('ACME CELL', '@sms.acme.test', 'Acme')")
            Dim m As New FrmMain
            Using sk As New SmtpSink, bx As New Boxes
                SetMailServer(m, sk.Port)
                ' Set after SetMailServer, whose screen also saves to SYSVALUE, so this value is
                ' in place when the text is sent.
                Exec("UPDATE SYSVALUE SET TXTEMAILADDRESS = 'texts@shop.test'")
                ' The invoice window is built directly with only its customer label set, and its
                ' SMS menu item is clicked without the window going through the main menu.
                Dim inv As New FrmInvoice(0)
                inv.LblCust_Id.Text = "CUST1"
                Act(Of FrmText)(Sub(f)
                                    f.TxtMessage.Text = "Your truck is ready"
                                    f.BtnSend.PerformClick()
                                End Sub)
                inv.MnuInvSMSText.PerformClick()
                inv.Dispose()
                Assert.Single(sk.Mails)
                ' Matched against the RCPT line the sink keeps, so this checks the envelope
                ' recipient, not a header.
                Assert.Contains("RCPT TO:<9025550199@sms.acme.test>", sk.Mails(0))
                Assert.Contains("Your truck is ready", sk.Mails(0))
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub DecalNoticeThatFailsToSendLeavesVehicleUnnotified()
        OpenCompany()
        Try
            AddCustomer("CUST1", "Harbour Haulage", "fleet@harbour.test")
            Dim cDay As String = Now.Date.AddDays(5).ToString("yyyy-MM-dd HH:mm:ss")
            Exec("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO, PLATENO, VEH_ID) VALUES (1, 'CUST1', 'U12', 'PL12', 'VIN12')")
            ' Expiring in 5 days, so the decal appears in the to-expire list the handler e-mails
            ' from.
            Exec("INSERT INTO DECINV (DECAL, CUST_ID, TRUCKID, UNITNO, MVDATE) VALUES ('AB001501', 'CUST1', 1, 'U12', '" & cDay & "')")
            Dim nPort As Integer
            ' The sink is disposed at once, so its port has no listener when the program tries to
            ' send.
            Using sk As New SmtpSink
                nPort = sk.Port
            End Using
            Dim m As New FrmMain
            Using bx As New Boxes
                SetMailServer(m, nPort)
                Act(Of FrmDecal)(Sub(f)
                                     f.BtnEmailOne.PerformClick()
                                     f.BtnExit.PerformClick()
                                 End Sub)
                m.MnuDecaltoExpire.PerformClick()
                Assert.Contains(bx.Seen, Function(x) x.StartsWith("Error in Sending E-Mail"))
                ' NOTIFYDATE must stay null after the failed send.
                Assert.True(IsDBNull(Scalar("SELECT NOTIFYDATE FROM TRUCK WHERE TRUCKID = 1")))
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub DecalOrderInsideAnotherOrdersRangeIsRefused()
        OpenCompany()
        Try
            Dim m As New FrmMain
            Using bx As New Boxes
                ' PO200's range 1502 to 1505 lies inside PO100's 1500 to 1510, so the second
                ' purchase must be refused; Act runs again each pass so each purchase gets its own
                ' handlers.
                For Each a In {New With {.Ord = "PO100", .From = "AB001500", .To = "AB001510"}, New With {.Ord = "PO200", .From = "AB001502", .To = "AB001505"}}
                    Act(Of EditOrder)(Sub(f)
                                          f.TxtOrderNum.Text = a.Ord
                                          f.C1DPurchDate.Value = Now.Date
                                          f.TxtFromDecal.Text = a.From
                                          f.TxtToDecal.Text = a.To
                                          f.BtnSave.PerformClick()
                                      End Sub)
                    Act(Of FrmDecPurch)(Sub(f)
                                            f.BtnSave.PerformClick()
                                            f.BtnExit.PerformClick()
                                        End Sub)
                    m.MnuDecalPurchase.PerformClick()
                Next
                Assert.Contains(bx.Seen, Function(x) x.StartsWith("Error in Decal Number Range!"))
                ' AB001503, inside both ranges, must still belong to the first order.
                Assert.Equal("PO100", Scalar("SELECT ORDERNUM FROM DECINV WHERE DECAL = 'AB001503'").ToString.Trim)
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub DecalTypedWithSpacesIsRefusedWhenOnFile()
        OpenCompany()
        Try
            ' An unassigned decal already on file, with a blank customer and truck 0.
            Exec("INSERT INTO DECINV (DECAL, CUST_ID, TRUCKID) VALUES ('AB001501', ' ', 0)")
            Dim m As New FrmMain
            Using bx As New Boxes
                m.MnuDecalAssignDecal.PerformClick()
                Dim inv = Application.OpenForms.OfType(Of FrmDecInvent).First()
                Act(Of EditDecal)(Sub(f)
                                      f.TxtDecal.Text = "AB 001501"
                                      ' ValidateChildren raises the Validating and Validated
                                      ' events of the editor's controls, so whatever they do to
                                      ' the typed number happens before Save.
                                      f.ValidateChildren()
                                      f.BtnSave.PerformClick()
                                  End Sub)
                inv.BtnAdd.PerformClick()
                inv.Dispose()
                Assert.Contains("Duplicate Decal Number Entered. Please Enter a Unique Decal Number", bx.Seen)
                ' Still one DECINV row: the spaced number was not added as a new decal.
                Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM DECINV")))
            End Using
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>The text of a message's base64 attachment.</summary>
    Private Shared Function Attached(ByVal cMail As String) As String
        ' Everything from the first attachment header on; a mail without one makes IndexOf give -1
        ' and Substring throw.
        Dim cPart = cMail.Substring(cMail.IndexOf("Content-Disposition: attachment", StringComparison.OrdinalIgnoreCase))
        ' Split on CRLF or LF because the sink rejoined lines with AppendLine; header lines are
        ' skipped up to the first blank line, which is skipped too, then base64 lines are taken up
        ' to the next blank line or a "--" boundary.
        Dim aLines = cPart.Split({vbCrLf, vbLf}, StringSplitOptions.None).SkipWhile(Function(x) x.Trim.Length > 0).Skip(1).TakeWhile(Function(x) x.Trim.Length > 0 AndAlso Not x.StartsWith("--"))
        ' The joined base64 is decoded as UTF-8, so only a text attachment reads back as its
        ' content.
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(String.Join("", aLines)))
    End Function
End Class
