Imports System.IO
Imports System.Reflection

''' <summary>
''' The start (new company, login, main window), the data file stand-in as the program uses it,
''' form resources, and the File, Global and System menus.
''' </summary>
Public Class SystemTests
    Implements IDisposable

    ''' <summary>The text of every message box the program showed while the test ran.</summary>
    Private ReadOnly Said As New List(Of String)
    ''' <summary>A message box whose text holds this is answered No; every other one Yes or OK.</summary>
    Private SayNo As String = Nothing
    ''' <summary>
    ''' Polls every 100 ms. A Windows Forms timer ticks through the message loop, so it keeps firing
    ''' while a modal ShowDialog or message box pumps messages. That lets the test answer screens
    ''' that block the code that opened them.
    ''' </summary>
    Private ReadOnly BoxTimer As New Timer With {.Interval = 100}
    ''' <summary>The file that the next file dialog opens; without it a common dialog is cancelled.</summary>
    Private FileToPick As String = Nothing

    ''' <summary>
    ''' Each test gets its own instance of this class, so each test starts its own box answerer
    ''' here, and Dispose stops it when that test ends.
    ''' </summary>
    Public Sub New()
        AddHandler BoxTimer.Tick, AddressOf AnswerBoxes
        BoxTimer.Start()
    End Sub

    ''' <summary>
    ''' Runs when a test ends. It stops the box answerer and every screen answer still waiting. A
    ''' timer left running could otherwise answer a screen of the same type that a later test opens.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        BoxTimer.Stop()
        BoxTimer.Dispose()
        For Each tm In Answers
            tm.Stop()
        Next
    End Sub

    ''' <summary>TestData.Answer, stopped when the test ends if its screen never came.</summary>
    Private ReadOnly Answers As New List(Of Timer)
    ''' <summary>
    ''' Keeps the timer that Answer returns so that Dispose can stop it. Answers are registered
    ''' before the code that opens the screen, because that code blocks until the screen closes.
    ''' </summary>
    Private Sub Ans(Of T As Form)(ByVal act As Action(Of T))
        Answers.Add(Answer(Of T)(act))
    End Sub

    ''' <summary>
    ''' Works on a snapshot of OpenForms taken with ToList, because clicking a button closes its
    ''' form and would change the collection during the loop. Message boxes are read through their
    ''' private msgbox_text and buttons fields, since the form exposes neither.
    ''' </summary>
    Private Sub AnswerBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim fl = BindingFlags.NonPublic Or BindingFlags.Instance
                Dim cText = CStr(f.GetType.GetField("msgbox_text", fl).GetValue(f))
                Said.Add(cText)
                ' For example, with SayNo = "Delete" a box reading "Delete this record?" is
                ' answered No, and any other text is answered Yes.
                Dim want = If(SayNo IsNot Nothing AndAlso cText.Contains(SayNo), DialogResult.No, DialogResult.Yes)
                Dim btns = DirectCast(f.GetType.GetField("buttons", fl).GetValue(f), Button()).Where(Function(b) b IsNot Nothing).ToList()
                ' An OK-only box has no Yes button, so when no button carries the wanted result
                ' the first non-empty button is clicked. Every box is therefore closed whatever
                ' its buttons.
                Dim btn = If(btns.FirstOrDefault(Function(b) b.DialogResult = want), btns.First())
                btn.PerformClick()
            ElseIf f.GetType.Name = "DialogForm" AndAlso f.Visible AndAlso FileToPick IsNot Nothing Then
                ' A file dialog is given FileToPick in its name box and opens it.
                AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileToPick
                ' Cleared before Open is clicked, so the next file dialog is cancelled unless a
                ' test sets a name again.
                FileToPick = Nothing
                AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
            ElseIf f.GetType.Name = "DialogForm" AndAlso f.Visible Then
                ' A common dialog (Backup opens a folder browser as it loads) is cancelled; the test types the folder.
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>Waits, letting the screens work, until the condition holds (at most 20 s).</summary>
    Private Shared Sub WaitFor(ByVal cond As Func(Of Boolean))
        ' Application.DoEvents lets the timers and screens run while the test waits, and the 20 ms
        ' sleep keeps the loop from spinning. After the 20 s have passed, the last assert reports
        ' the condition as a failure.
        Dim dEnd = Now.AddSeconds(20)
        Do Until cond() OrElse Now > dEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(cond())
    End Sub

    ''' <summary>
    ''' Runs a statement on SysVar.TConn, the connection of the company the program has open, and
    ''' discards any result. Tests use it to seed rows and to set defaults directly.
    ''' </summary>
    Private Shared Sub Exec(ByVal cSql As String)
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' The WHERE text goes into the SQL as written, so callers pass conditions such as "1 = 1" to
    ''' count every row. Scalar's object result is converted to Long for the asserts.
    ''' </summary>
    Private Shared Function Count(ByVal cTable As String, ByVal cWhere As String) As Long
        Return CLng(Scalar("SELECT COUNT(*) FROM " & cTable & " WHERE " & cWhere))
    End Function

    ''' <summary>
    ''' A file of the program's folder (the blank data file, the layouts) put beside the program that
    ''' runs the tests, where the screens look for it (Application.StartupPath).
    ''' </summary>
    Private Shared Sub BesideProgram(ByVal cName As String)
        ' Copied only when absent, so the first test that needs a file puts it there and later
        ' tests reuse it. The source is the folder that holds TestData.Blank.
        Dim cFile = Path.Combine(Application.StartupPath, cName)
        If Not File.Exists(cFile) Then File.Copy(Path.Combine(Path.GetDirectoryName(TestData.Blank), cName), cFile)
    End Sub

    ' ---------------------------------------------------------------- start

    <Fact>
    Public Sub NewCompanyMadeByNewSetLogsInAdminsys()
        ' The blank data file is placed where NewSet looks for it before NewSet runs.
        BesideProgram("Repair.VDB6")
        ' Guid format "N" gives 32 hex digits with no hyphens, so each run gets its own folder and
        ' earlier runs cannot collide with it.
        Dim cDir = Path.Combine(Path.GetTempPath(), "dralevo-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(cDir)
        Dim ns As New NewSet
        ' The answer must exist before ShowDialog blocks. While NewSet is modal, the timer types
        ' the folder and name and clicks Save.
        Ans(Of NewSet)(Sub(f)
                              Ctl(Of TextBox)(f, "TxtPath").Text = cDir
                              Ctl(Of TextBox)(f, "TxtFileName").Text = "NEWCO"
                              Ctl(Of Button)(f, "BtnSave").PerformClick()
                          End Sub)
        ' Saving must create the file, name it in SysVar, and record it in the user data folder's
        ' Path.Txt, which the next start reads.
        Assert.Equal(DialogResult.OK, ns.ShowDialog())
        ns.Dispose()
        Assert.True(File.Exists(Path.Combine(cDir, "NEWCO.VDB6")))
        Assert.Equal("NEWCO.VDB6", SysVar.iDataFileName)
        Assert.Contains("NEWCO.VDB6", File.ReadAllText(SysFunc.ReturnUserDataPath() & "Path.Txt"))

        ' The new company file is opened so that the login below runs against it.
        Assert.True(DBFOpen.OpenMainVDBFile())
        Try
            ' A new company has no posting period yet: the login asks for one.
            Ans(Of FrmFiscalDates)(Sub(f) Ctl(Of Button)(f, "BtnSave").PerformClick())
            ' A new company's login opens with ADMINSYS filled in and an empty password. The
            ' answer checks both before typing the password.
            Ans(Of FrmPass)(Sub(f)
                                   Assert.Equal("ADMINSYS", Ctl(Of TextBox)(f, "TxtUserId").Text)
                                   Assert.Equal("", Ctl(Of TextBox)(f, "TxtPassword").Text)
                                   Ctl(Of TextBox)(f, "TxtPassword").Text = "ADMINSYS"
                                   Ctl(Of Button)(f, "BtnLogin").PerformClick()
                               End Sub)
            Dim fp As New FrmPass
            Assert.Equal(DialogResult.OK, fp.ShowDialog())
            fp.Dispose()
            Assert.Equal("Administrator", SysVar.iUserName)
            ' The rights string has one letter per area, and a new administrator gets W in all 23
            ' positions.
            Assert.Equal(New String("W"c, 23), SysVar.iUserRight)
            ' Only the date part is compared, so the time of day at which the login ran cannot
            ' affect the result.
            Assert.Equal(Now.Date, SysVar.dPostDate.Date)
        Finally
            ' Closing in Finally keeps a failed assert from leaving the file open for the next
            ' test.
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub MainWindowStartsOnPathTxtAndExits()
        ' OPENHELP is set to 1 while the file is open. The start is then expected to show FrmSetup
        ' as well as FrmReminder, and the test waits for both.
        NewCompany()
        Assert.True(DBFOpen.OpenMainVDBFile())
        Exec("UPDATE SYSVALUE SET OPENHELP = 1")
        CloseCompany()
        ' VB's Write puts each value in double quotes, separated by commas. That is the form of
        ' Path.Txt the start reads: the folder first, then the file name.
        FileOpen(1, SysFunc.ReturnUserDataPath() & "Path.Txt", OpenMode.Output)
        Write(1, SysVar.iDataFilePath)
        Write(1, SysVar.iDataFileName)
        FileClose(1)
        ' With lShow False only the answers are set, because FrmMain opens the login itself when
        ' it is shown.
        Login("ADMINSYS", "ADMINSYS", False)
        Dim lSetup As Boolean = False, lReminder As Boolean = False
        Ans(Of FrmSetup)(Sub(f)
                                lSetup = True
                                Ctl(Of Button)(f, "BtnClose").PerformClick()
                            End Sub)
        Ans(Of FrmReminder)(Sub(f)
                                   lReminder = True
                                   Ctl(Of Button)(f, "BtnExit").PerformClick()
                               End Sub)
        ' Show rather than ShowDialog returns at once, so the test can wait with WaitFor while the
        ' start opens its screens.
        Dim m As New FrmMain
        m.Show()
        WaitFor(Function() lSetup AndAlso lReminder)
        ' The title joins the program's title, the user's name and the open file's name. TEST.VDB6
        ' is the file name this company has.
        Assert.Equal("Truck Repair Shop Invoicing System        Administrator    TEST.VDB6", m.Text)
        Assert.Equal("Administrator", m.StatBarPan2.Text)
        ' Exiting must dispose the window and close the database. The two waits and asserts check
        ' both.
        m.MnuFileExit.PerformClick()
        WaitFor(Function() m.IsDisposed)
        Assert.True(SysVar.VDatabase.IsClosed)
    End Sub

    <Fact>
    Public Sub DataFileFindsPaddedKeysCountsAndRefusesExclusiveOpen()
        OpenCompany()
        Try
            ' The key is stored padded to 20 characters, the width the CUSTOMER index and Find
            ' expect.
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('" & SysFunc.FillInSpace("ACME", 20) & "', 'Acme Trucking')")
            Dim t = DBFOpen.OpenOneFile("CUSTOMER")
            t.ActiveIndex = "CUSTOMER_CUSTID"
            ' Find matches only the padded, prepared key. The padded "ACMEX" below finds nothing,
            ' so the match is exact rather than a prefix.
            Assert.True(t.Find("CUST_ID:" & SysFunc.PrepareStr(SysFunc.FillInSpace("ACME", 20)), "CUSTOMER_CUSTID", False, False))
            Assert.Equal("Acme Trucking", DBFOpen.GetStrData(t, "Company").Trim)
            Assert.False(t.Find("CUST_ID:" & SysFunc.PrepareStr(SysFunc.FillInSpace("ACMEX", 20)), "CUSTOMER_CUSTID", False, False))
            t.Close()
            ' ValidateIDReturnNameOrDecription is given the bare "ACME" without padding and still
            ' returns the row's COMPANY.
            Assert.Equal("Acme Trucking", DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", "ACME", "COMPANY", "").Trim)

            ' Each call moves the counter on and stores it. If the first call returns n, the
            ' second returns n + 1, and the column then holds n + 1, the last number given out.
            Dim n = SysFunc.ReturnNextInt64Id("SYSVALUE", "CUSTNUM")
            Assert.Equal(n + 1, SysFunc.ReturnNextInt64Id("SYSVALUE", "CUSTNUM"))
            Assert.Equal(n + 1, CLng(Scalar("SELECT CUSTNUM FROM SYSVALUE")))

            ' A second engine connection asks for the file exclusively while the program holds it
            ' open. The open must throw a VistaDB exception with ErrorId 117.
            Dim ex = Assert.Throws(Of VistaDB.Diagnostic.VistaDBException)(
                Sub() VistaDB.DDA.VistaDBEngine.Connections.OpenDDA().OpenDatabase(SysVar.iDataFilePath & SysVar.iDataFileName, VistaDB.VistaDBDatabaseOpenMode.ExclusiveReadWrite, Nothing))
            Assert.Equal(117, ex.ErrorId)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub FormsReadTheirResources()
        ' Only constructing each form is needed: images, icons and image lists come from the
        ' forms' resources when they are built, and each must be non-empty.
        Dim m As New FrmMain
        Assert.NotNull(m.TSMenuInvoice.Image)
        m.Dispose()
        Dim p As New APPay
        Assert.NotNull(p.Icon)
        Assert.NotEmpty(p.DbGPay.Images)
        p.Dispose()
        Dim c As New FrmCeFile(0, 0)
        Assert.NotEqual(0, c.ImageList.Images.Count)
        c.Dispose()
    End Sub

    ' ---------------------------------------------------------------- Global

    ''' <summary>
    ''' Puts the From code into each TABLE.COLUMN, runs the menu item's screen with From and To
    ''' codes, and checks that every one of them now holds the To code.
    ''' </summary>
    Private Sub ChangeCode(Of T As Form)(ByVal item As ToolStripMenuItem, ByVal cFromBox As String, ByVal cToBox As String, ByVal cFrom As String, ByVal cTo As String, ByVal cCols As String, Optional ByVal cMoreFrom As String = "")
        ' cCols is a space-separated list of TABLE.COLUMN. Each entry gets one new row in which
        ' only that column is set to the From code.
        For Each tc In cCols.Split(" "c)
            Dim a = tc.Split("."c)
            Exec("INSERT INTO " & a(0) & " (" & a(1) & ") VALUES ('" & cFrom & "')")
        Next
        ' Extra statements, such as master rows holding both codes, are run after the column rows
        ' and before the screen opens.
        If cMoreFrom.Length > 0 Then Exec(cMoreFrom)
        Ans(Of T)(Sub(f)
                         Ctl(Of Control)(f, cFromBox).Text = cFrom
                         Ctl(Of Control)(f, cToBox).Text = cTo
                         Ctl(Of Button)(f, "BtnMerge").PerformClick()
                         ' Disposing closes the screen even when Merge leaves it open, so the menu
                         ' click below returns.
                         f.Dispose()
                     End Sub)
        item.PerformClick()
        For Each tc In cCols.Split(" "c)
            Dim a = tc.Split("."c)
            ' Each column must hold the To code in exactly one row and the From code in none.
            ' CROSSPART appears twice (PARTNO, CPARTNO), so it gets two rows, each with one column
            ' set. Counting PARTNO = 'P2' therefore finds exactly the one row seeded for PARTNO.
            Assert.True(Count(a(0), a(1) & " = '" & cTo & "'") = 1, tc & " not changed")
            Assert.Equal(0L, Count(a(0), a(1) & " = '" & cFrom & "'"))
        Next
    End Sub

    <Fact>
    Public Sub GlobalCodeChangesReachEveryTable()
        OpenCompany()
        Try
            Dim m As New FrmMain
            ' The list includes CUSTOMER.CUST_ID itself, so the customer master row is renamed
            ' together with every table that refers to it.
            ChangeCode(Of CustChg)(m.MnuGlobalChangeCustCode, "TxtFromCustCode", "TxtToCustCode", "C1", "C2",
                "CASH.CUST_ID INVOICE.CUST_ID TRANS.CUST_ID ESTIMATE.CUST_ID DEPOSIT.CUST_ID CUSTOMER.CUST_ID WORDER.CUST_ID CCNUM.CUST_ID TRUCK.CUST_ID CUSTAPP.CUST_ID DECINV.CUST_ID POSTINGS.CUST_ID SCHED.CUST_ID COLLET.CUST_ID OFFSET.CUST_ID CUSTDOC.CUST_ID TROWN.CUST_ID FEES.CUST_ID CUSTMSG.CUST_ID")
            ChangeCode(Of ChgPartNo)(m.MnuGlobalChangePartsCode, "TxtFromPartNo", "TxtToPartNo", "P1", "P2",
                "ESTPART.PARTNO INADJ.PARTNO INVPART.PARTNO WOPART.PARTNO PODET.PARTNO COREADJ.PARTNO PARTRDET.PARTNO PARTPIC.PARTNO CROSSPART.PARTNO CROSSPART.CPARTNO PARTS.PARTNO")
            ChangeCode(Of ChgLabNo)(m.MnuGlobalChangeLabourCode, "TxtFromLabNo", "TxtToLabNo", "L1", "L2",
                "ESTLAB.LABNO INVLAB.LABNO WOLAB.LABNO LABOUR.LABNO")
            ChangeCode(Of ChgVendor)(m.MnuGlobalChangeVendor, "TxtFromVendor", "TxtToVendor", "V1", "V2",
                "INADJ.VENDOR PAYABLE.VENDOR PAYCASH.VENDOR PO.VENDOR PODET.VENDOR PARTS.VENDOR PARTRET.VENDOR PARTRDET.VENDOR COREADJ.VENDOR SUBLET.VENDOR POSTINGS.VENDOR FEES.VENDOR VENDOR.VENDOR")
            ChangeCode(Of ChgEmp)(m.MnuGlobalChangeEmployeeCode, "TxtFromEmpId", "TxtToEmpId", "E1", "E2",
                "EMPNOTE.STAFFID EMPHOURS.EMPID STAFF.ID DECINV.EMP_ID")
            ChangeCode(Of ChgLabCat)(m.MnuGlobalChangeLabourCat, "TxtCatCode", "TxtToLabCat", "LC1", "LC2",
                "LABOUR.CATCODE LABCAT.CATCODE")
            ChangeCode(Of ChgPartCat)(m.MnuGlobalChangePartCat, "TxtCatCode", "TxtToPartCat", "PC1", "PC2",
                "PARTS.CATCODE PARTCAT.CATCODE")
            ChangeCode(Of ChgPOType)(m.MnuGlobalChangePOType, "C1CTypeCode", "TxtToTypeCode", "T1", "T2",
                "PO.TYPECODE POTYPE.TYPECODE")
            ' These texts would come from a failed statement, a code the screen could not find, or
            ' a To code it refused as taken.
            Assert.DoesNotContain(Said, Function(s) s.Contains("SQL") OrElse s.Contains("NOT on File") OrElse s.Contains("already"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub GlobalMergesMoveEveryRecordAndDropTheFromCode()
        OpenCompany()
        Try
            Dim m As New FrmMain
            ' CUSTOMER is left out of the list because both customers come from the extra insert.
            ' A merge must remove the From customer and keep the To customer, as checked below.
            ChangeCode(Of MergeCust)(m.MnuGlobalChangeMergeCust, "TxtFromCustCode", "TxtToCustCode", "C1", "C2",
                "CASH.CUST_ID INVOICE.CUST_ID TRANS.CUST_ID ESTIMATE.CUST_ID DEPOSIT.CUST_ID WORDER.CUST_ID CCNUM.CUST_ID TRUCK.CUST_ID CUSTAPP.CUST_ID DECINV.CUST_ID POSTINGS.CUST_ID SCHED.CUST_ID COLLET.CUST_ID OFFSET.CUST_ID CUSTDOC.CUST_ID TROWN.CUST_ID FEES.CUST_ID CUSTMSG.CUST_ID",
                "INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('C1', 'From'), ('C2', 'To')")
            Assert.Equal(0L, Count("CUSTOMER", "CUST_ID = 'C1'"))
            Assert.Equal(1L, Count("CUSTOMER", "CUST_ID = 'C2'"))

            ' Both parts come from the extra insert, with quantities 2 and 3. After the merge only
            ' P2 remains, holding 2 + 3 = 5.
            ChangeCode(Of MergePart)(m.MnuGlobalChangeMergePart, "TxtFromPartNo", "TxtToPartNo", "P1", "P2",
                "ESTPART.PARTNO INADJ.PARTNO PODET.PARTNO PARTRDET.PARTNO COREADJ.PARTNO INVPART.PARTNO CROSSPART.PARTNO CROSSPART.CPARTNO WOPART.PARTNO",
                "INSERT INTO PARTS (PARTNO, QTY, QTYIN) VALUES ('P1', 2, 2), ('P2', 3, 3)")
            Assert.Equal(0L, Count("PARTS", "PARTNO = 'P1'"))
            Assert.Equal(5L, CLng(Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P2'")))

            ' C9 has two trucks: U1 with id 11 and U2 with id 12. Each document table gets one row
            ' on U1/11. The merge must move every row to U2/12 and remove truck 11.
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('C9', 'Fleet')")
            Exec("INSERT INTO TRUCK (CUST_ID, UNITNO, TRUCKID) VALUES ('C9', 'U1', 11), ('C9', 'U2', 12)")
            For Each cTable In {"INVOICE", "ESTIMATE", "WORDER", "DECINV", "DECAL"}
                Exec("INSERT INTO " & cTable & " (CUST_ID, UNITNO, TRUCKID) VALUES ('C9', 'U1', 11)")
            Next
            Ans(Of MergeUnitNo)(Sub(f)
                                       Ctl(Of TextBox)(f, "TxtCustCode").Text = "C9"
                                       Ctl(Of TextBox)(f, "TxtFromUnit").Text = "U1"
                                       Ctl(Of TextBox)(f, "TxtToUnit").Text = "U2"
                                       Ctl(Of Button)(f, "BtnMerge").PerformClick()
                                       f.Dispose()
                                   End Sub)
            m.MnuGlobalChangeMergeUnitNo.PerformClick()
            For Each cTable In {"INVOICE", "ESTIMATE", "WORDER", "DECINV", "DECAL"}
                Assert.True(Count(cTable, "UNITNO = 'U2' AND TRUCKID = 12") = 1, cTable)
            Next
            Assert.Equal(0L, Count("TRUCK", "TRUCKID = 11"))
            Assert.DoesNotContain(Said, Function(s) s.Contains("SQL") OrElse s.Contains("NOT on"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub GlobalPriceAndLabourRateUpdates()
        OpenCompany()
        Try
            Dim m As New FrmMain
            ' Both parts cost 10. Only the OIL category is updated, so P1 with markup 0.5 becomes
            ' 10 × 1.5 = 15, and P2 keeps its price of 11.
            Exec("INSERT INTO PARTS (PARTNO, CATCODE, COST, ACTIVE, PRICE) VALUES ('P1', 'OIL', 10, 1, 11), ('P2', 'TIRE', 10, 1, 11)")
            Ans(Of ChpPartsPrice)(Sub(f)
                                         Ctl(Of TextBox)(f, "TxtCatCode").Text = "OIL"
                                         Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NPMarkup1").Value = 0.5
                                         Ctl(Of Button)(f, "BtnProceed").PerformClick()
                                     End Sub)
            m.MnuGlobalChangePartPrice.PerformClick()
            Assert.Equal(15.0, CDbl(Scalar("SELECT PRICE FROM PARTS WHERE PARTNO = 'P1'")))
            Assert.Equal(11.0, CDbl(Scalar("SELECT PRICE FROM PARTS WHERE PARTNO = 'P2'")))

            ' Only the labour rate box is checked, so C1's fleet rate stays 70. C2 was not named,
            ' so it keeps 80.
            Exec("INSERT INTO CUSTOMER (CUST_ID, LABRATE, FLEETLABRATE) VALUES ('C1', 80, 70), ('C2', 80, 70)")
            Ans(Of FrmCustLabRatevb)(Sub(f)
                                            Ctl(Of TextBox)(f, "TxtCustCode").Text = "C1"
                                            Ctl(Of CheckBox)(f, "ChkLabRate").Checked = True
                                            Ctl(Of NumericUpDown)(f, "NumLabRate").Value = 95
                                            Ctl(Of Button)(f, "BtnProceed").PerformClick()
                                            f.Dispose()
                                        End Sub)
            m.MnuGlobalChangeCustLabourRates.PerformClick()
            Assert.Equal(95.0, CDbl(Scalar("SELECT LABRATE FROM CUSTOMER WHERE CUST_ID = 'C1'")))
            Assert.Equal(70.0, CDbl(Scalar("SELECT FLEETLABRATE FROM CUSTOMER WHERE CUST_ID = 'C1'")))
            Assert.Equal(80.0, CDbl(Scalar("SELECT LABRATE FROM CUSTOMER WHERE CUST_ID = 'C2'")))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub OneTimeCustomerBecomesOnAccount()
        OpenCompany()
        Try
            ' ADDR2 is set apart from the insert. The check on ADDR2 below then shows that the
            ' transfer copies that column too.
            Exec("INSERT INTO CASHCUST (COMPID, COMPANY, CITY, PHONE) VALUES (7, 'Abel Hauling', 'Regina', '3065550100')")
            Exec("UPDATE CASHCUST SET ADDR2 = 'Suite 4' WHERE COMPID = 7")
            Dim m As New FrmMain
            ' Screens open in this order: CashCust picks the first row and clicks To Customer,
            ' CashToCust takes the new code ABEL and saves, and CustEdit is then closed unchanged.
            ' Each answer is registered before the menu click because each screen blocks the one
            ' before it.
            Ans(Of CustEdit)(Sub(f) f.Dispose())
            Ans(Of CashToCust)(Sub(f)
                                      Ctl(Of TextBox)(f, "TxtCust_Id").Text = "ABEL"
                                      Ctl(Of Button)(f, "BtnSave").PerformClick()
                                  End Sub)
            Ans(Of CashCust)(Sub(f)
                                    Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGCashCust")
                                    g.Bookmark = 0
                                    Ctl(Of Button)(f, "BtnToCust").PerformClick()
                                    f.Dispose()
                                End Sub)
            m.MnuGlobalTransferOneTimeCustomer.PerformClick()
            Assert.Equal("Abel Hauling", CStr(Scalar("SELECT COMPANY FROM CUSTOMER WHERE CUST_ID = 'ABEL'")))
            Assert.Equal("Suite 4", CStr(Scalar("SELECT ADDR2 FROM CUSTOMER WHERE CUST_ID = 'ABEL'")))
            Assert.Equal(0L, Count("CASHCUST", "COMPID = 7"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
    ' ---------------------------------------------------------------- System

    ''' <summary>Starts the main window on the open company's file as the start finds it in the user
    ''' data folder's Path.Txt (or the files named), logs the administrator in and closes the reminders.</summary>
    Private Function StartMain(ByVal ParamArray cTxtFiles() As String) As FrmMain
        ' With no names given, only Path.Txt is written. Otherwise each named file in the user
        ' data folder gets the open company's folder and file name in Write form.
        For Each cTxt In If(cTxtFiles.Length = 0, {"Path.Txt"}, cTxtFiles)
            FileOpen(1, SysFunc.ReturnUserDataPath() & cTxt, OpenMode.Output)
            Write(1, SysVar.iDataFilePath)
            Write(1, SysVar.iDataFileName)
            FileClose(1)
        Next
        Dim lReminder As Boolean = False
        ' The login answers are set before FrmMain is shown, because the start opens the login
        ' itself.
        Login("ADMINSYS", "ADMINSYS", False)
        Ans(Of FrmReminder)(Sub(f)
                                   lReminder = True
                                   Ctl(Of Button)(f, "BtnExit").PerformClick()
                               End Sub)
        Dim m As New FrmMain
        m.Show()
        ' The reminder appears only after the login, so seeing it means the start has finished.
        WaitFor(Function() lReminder)
        Return m
    End Function

    ''' <summary>Logs in through FrmPass's own check, answering the posting period it asks for.</summary>
    Private Function Login(ByVal cUser As String, ByVal cPass As String, Optional ByVal lShow As Boolean = True) As DialogResult
        ' A company with no posting period asks for one at login, so Save is answered in advance.
        ' If the screen never comes, Dispose stops this answer.
        Ans(Of FrmFiscalDates)(Sub(f) Ctl(Of Button)(f, "BtnSave").PerformClick())
        Ans(Of FrmPass)(Sub(f)
                               Ctl(Of TextBox)(f, "TxtUserId").Text = cUser
                               Ctl(Of TextBox)(f, "TxtPassword").Text = cPass
                               Ctl(Of Button)(f, "BtnLogin").PerformClick()
                           End Sub)
        ' Without lShow only the answers are set up, for a login screen the program opens itself.
        If Not lShow Then Return DialogResult.None
        Dim fp As New FrmPass
        Dim r = fp.ShowDialog()
        fp.Dispose()
        Return r
    End Function

    <Fact>
    Public Sub NewUserLogsInWithTheRightsGiven()
        OpenCompany()
        Try
            Dim m As New FrmMain
            Ans(Of UserEdit)(Sub(f)
                                    Ctl(Of TextBox)(f, "TxtLoginId").Text = "CLERK"
                                    Ctl(Of TextBox)(f, "TxtPassword").Text = "PW1"
                                    Ctl(Of TextBox)(f, "TxtUserName").Text = "Counter Clerk"
                                    ' Index 2 gives N, index 0 gives W and index 1 gives V. All 13
                                    ' boxes are set to N first, then area 4 to W and area 8 to V.
                                    ' That yields "NNNWNNNVNNNNN", as asserted below.
                                    For i = 1 To 13
                                        Ctl(Of ComboBox)(f, "Cmb" & i).SelectedIndex = 2
                                    Next
                                    Ctl(Of ComboBox)(f, "Cmb4").SelectedIndex = 0
                                    Ctl(Of ComboBox)(f, "Cmb8").SelectedIndex = 1
                                    Ctl(Of Button)(f, "BtnSave").PerformClick()
                                End Sub)
            Ans(Of FrmUser)(Sub(f)
                                   ' Add opens UserEdit, which is answered above. Exit then closes
                                   ' the user list so the menu click returns.
                                   Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                   Ctl(Of Button)(f, "BtnExit").PerformClick()
                               End Sub)
            m.MnuSystemUser.PerformClick()
            ' The password is typed in lower case although it was saved as "PW1", so the login's
            ' comparison must accept it.
            Assert.Equal(DialogResult.OK, Login("CLERK", "pw1"))
            Assert.Equal("Counter Clerk", SysVar.iUserName)
            Assert.Equal("NNNWNNNVNNNNN", SysVar.iUserRight)
            Assert.True(SysFunc.ChkAccess(4, "W"))
            Assert.True(SysFunc.ChkAccess(8, "V"))
            Assert.False(SysFunc.ChkAccess(8, "W"))
            ' The clerk is now the user logged in, and his rights must refuse the user list with
            ' "Access Denied".
            m.MnuSystemUser.PerformClick()
            Assert.Contains("Access Denied", Said)

            ' The clerk changes his own password; the next login takes the new one only.
            Dim aIn As New Queue(Of String)({"PW1", "NEWPW", "NEWPW"})
            Dim tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If f.Visible AndAlso f.Text = "Change Password" AndAlso aIn.Count > 0 Then
                                            f.Controls.OfType(Of TextBox).First().Text = aIn.Dequeue()
                                            f.AcceptButton.PerformClick()
                                        End If
                                    Next
                                End Sub
            tm.Start()
            m.MnuSystemChangePassword.PerformClick()
            ' Disposed once the menu click returns, so no leftover answers can reach a later
            ' window with the same title.
            tm.Dispose()
            Assert.Contains("Password changed", Said)
            Assert.Equal(DialogResult.OK, Login("CLERK", "NEWPW"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub UserDeletedBeforeItsEditIsSavedLeavesTheOtherUsers()
        OpenCompany()
        Try
            ' The clerk is seeded beside the administrator, so the user list holds two rows.
            Exec("INSERT INTO PASSWD (LOGINID, USERNAME, PASSWORD, USERRIGHTS) VALUES ('CLERK', 'Counter Clerk', 'PW1', 'NNNNNNNNNNNNN')")
            Dim m As New FrmMain
            Ans(Of UserEdit)(Sub(f)
                                    Ctl(Of TextBox)(f, "TxtUserName").Text = "Changed"
                                    Ctl(Of TextBox)(f, "TxtPassword").Text = "PW2"
                                    Ctl(Of Button)(f, "BtnSave").PerformClick()
                                    ' When Save refuses the deleted user, the screen may stay
                                    ' open. Cancel closes it so FrmUser can go on.
                                    If Not f.IsDisposed AndAlso f.Visible Then Ctl(Of Button)(f, "BtnCancel").PerformClick()
                                End Sub)
            Ans(Of FrmUser)(Sub(f)
                                   ' Bookmark 1 is the list's second row.
                                   Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGUser").Bookmark = 1
                                   ' Another user deletes the clerk while the list still shows him.
                                   Exec("DELETE FROM PASSWD WHERE LOGINID = 'CLERK'")
                                   Ctl(Of Button)(f, "BtnEdit").PerformClick()
                                   Ctl(Of Button)(f, "BtnExit").PerformClick()
                               End Sub)
            m.MnuSystemUser.PerformClick()
            ' Only one row may remain, no row may carry the edited name, and the administrator's
            ' password must be unchanged. Saving the vanished user must write nothing and touch no
            ' other row.
            Assert.Equal(1L, Count("PASSWD", "1 = 1"))
            Assert.Equal(0L, Count("PASSWD", "USERNAME = 'Changed'"))
            Assert.Equal("ADMINSYS", CStr(Scalar("SELECT PASSWORD FROM PASSWD")).Trim)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub LoginTakesNoPasswordWrittenIntoTheProgram()
        OpenCompany()
        Try
            ' Each pair is a user and password split on "/". Every login must end with
            ' DialogResult.No.
            For Each cPair In {"ADMINSYS/DRALEVO", "SUPPORT01/CHANGEME"}
                Ans(Of FrmPass)(Sub(f)
                                       Ctl(Of TextBox)(f, "TxtUserId").Text = cPair.Split("/"c)(0)
                                       Ctl(Of TextBox)(f, "TxtPassword").Text = cPair.Split("/"c)(1)
                                       Ctl(Of Button)(f, "BtnLogin").PerformClick()
                                       ' If the login left the screen open, Exit closes it so that
                                       ' ShowDialog returns.
                                       If f.DialogResult = DialogResult.None Then Ctl(Of Button)(f, "BtnExit").PerformClick()
                                   End Sub)
                Dim fp As New FrmPass
                Assert.Equal(DialogResult.No, fp.ShowDialog())
                fp.Dispose()
            Next
            Assert.Contains("Error in User / Login Password", Said)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ViewOnlySystemUserIsRefusedUserMaintenance()
        OpenCompany()
        Try
            Dim m As New FrmMain
            ' A "V" in the first position makes the current user view-only there, while every
            ' other area stays W.
            SysVar.iUserRight = "V" & New String("W"c, 22)
            ' If the user list were to open anyway, this answer closes it so the test does not
            ' hang.
            Ans(Of FrmUser)(Sub(f) f.Dispose())
            m.MnuSystemUser.PerformClick()
            Assert.Contains("View / Read Access Only", Said)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CompanyDefaultsAreReadBackAtTheNextStart()
        OpenCompany()
        Try
            ' The values are saved through the screen, then the company is closed and reopened.
            ' LoadDefaults must read the name back into SysVar, and a fresh SysValue screen must
            ' show both values.
            Dim m As New FrmMain
            Ans(Of SysValue)(Sub(f)
                                    Ctl(Of TextBox)(f, "TxtCompany").Text = "Prairie Truck Repair"
                                    Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NLabRate").Value = 95
                                    Ctl(Of Button)(f, "BtnSave").PerformClick()
                                End Sub)
            m.MnuSystemSysDefaults.PerformClick()
            m.Dispose()
            CloseCompany()
            Assert.True(DBFOpen.OpenMainVDBFile())
            SysFunc.LoadDefaults()
            Assert.Equal("Prairie Truck Repair", SysVar.iClientName)
            Dim s As New SysValue
            s.Show()
            Assert.Equal("Prairie Truck Repair", Ctl(Of TextBox)(s, "TxtCompany").Text)
            Assert.Equal(95.0, CDbl(Ctl(Of C1.Win.C1Input.C1NumericEdit)(s, "C1NLabRate").Value))
            s.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub DefaultsHeldByAnotherUserKeepTheDecalList()
        OpenCompany()
        Try
            ' The decal row must still be there after the refused save.
            Exec("INSERT INTO DECAL (CUST_ID, TRUCKID, UNITNO) VALUES ('C1', 1, 'U1')")
            Dim nDays = CLng(Scalar("SELECT DECALDAYS FROM SYSVALUE"))
            ' A second connection opens the file non-exclusively and locks the first row of
            ' SYSVALUE, as another user holding the defaults would.
            Dim other = VistaDB.DDA.VistaDBEngine.Connections.OpenDDA().OpenDatabase(SysVar.iDataFilePath & SysVar.iDataFileName, VistaDB.VistaDBDatabaseOpenMode.NonexclusiveReadWrite, Nothing)
            Dim tSys = other.OpenTable("SYSVALUE", False, False)
            tSys.First()
            tSys.Lock(tSys.CurrentRow.RowId)
            Dim m As New FrmMain
            Ans(Of SysValue)(Sub(f)
                                    Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NDecalDays").Value = nDays + 30
                                    Ctl(Of Button)(f, "BtnSave").PerformClick()
                                End Sub)
            m.MnuSystemSysDefaults.PerformClick()
            ' Saving must report the failed lock, leave DECALDAYS at its old value, and keep the
            ' one DECAL row.
            Assert.Contains(Said, Function(c) c.Contains("Lock failed"))
            Assert.Equal(nDays, CLng(Scalar("SELECT DECALDAYS FROM SYSVALUE")))
            Assert.Equal(1L, Count("DECAL", "1 = 1"))
            ' The lock's table and connection are closed before CloseCompany, so the program's
            ' file can close.
            tSys.Close()
            other.Close()
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>Opens a defaults screen from its menu item, sets it, saves, and reads the column back.</summary>
    Private Sub SaveDefault(Of T As Form)(ByVal item As ToolStripMenuItem, ByVal setIt As Action(Of T), ByVal cCol As String, ByVal oWant As Object)
        ' Some screens close themselves on Save, so one is disposed only if it is still shown.
        Ans(Of T)(Sub(f)
                         setIt(f)
                         Ctl(Of Button)(f, "BtnSave").PerformClick()
                         If Not f.IsDisposed AndAlso f.Visible Then f.Dispose()
                     End Sub)
        item.PerformClick()
        ' Both sides are compared as trimmed text. cCol can therefore be an expression: "PONUM ||
        ' ':' || RETNUM" returns "6:4", matched against the string "6:4", and 0.25 is compared as
        ' "0.25".
        Assert.Equal(oWant.ToString, Scalar("SELECT " & cCol & " FROM SYSVALUE").ToString.Trim)
    End Sub

    <Fact>
    Public Sub DefaultsScreensSaveTheirSettings()
        OpenCompany()
        Try
            Dim m As New FrmMain
            SaveDefault(Of TaxDefault)(m.MnuSystemSalesTax, Sub(f) Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NGstRate").Value = 5, "GSTRATE", 5)
            SaveDefault(Of PartsDef)(m.MnuSystemPartsDefault, Sub(f) Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NPMarkup").Value = 0.25, "PMARKUP", 0.25)
            ' P.O. 5 and return 3 are on file but not the last: leaving each box resets it to the last one.
            Exec("INSERT INTO PO (PONUM) VALUES (5), (6)")
            Exec("INSERT INTO PARTRET (RETNUM) VALUES (3), (4)")
            SaveDefault(Of PartsDef)(m.MnuSystemPartsDefault, Sub(f)
                                                                  ' Each box is focused before its text is set and
                                                                  ' left by focusing another control, so the leave
                                                                  ' check of each box runs.
                                                                  f.C1NPONum.Focus() : f.C1NPONum.Text = "5"
                                                                  f.C1NRetNum.Focus() : f.C1NRetNum.Text = "3"
                                                                  f.ChkPoToPayable.Focus()
                                                              End Sub, "PONUM || ':' || RETNUM", "6:4")
            Assert.Contains("Parts Purchase Order Number Already on File. Resetting to Last P.O number on File.", Said)
            Assert.Contains("Parts Returns Request Number Already on File. Resetting to Last R.R number on File.", Said)
            SaveDefault(Of EstDefault)(m.MnuSystemEstimatesDefault, Sub(f) Ctl(Of TextBox)(f, "TxtLegalEst").Text = "Estimate valid 30 days", "LEGALEST", "Estimate valid 30 days")
            SaveDefault(Of WODefault)(m.MnuSystemWODefault, Sub(f) Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NWoLines").Value = 30, "WOLINES", 30)
            SaveDefault(Of FrmSMTP)(m.MnuSystemEMailDef, Sub(f)
                                                              Ctl(Of TextBox)(f, "TxtEMailServer").Text = "127.0.0.1"
                                                              Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NSmTpPort").Value = 2525
                                                          End Sub, "EMAILSERVER || ':' || SMTPPORT", "127.0.0.1:2525")
            ' Index 1 of the invoice format list is stored as "FORMAT 2".
            SaveDefault(Of FrmInvFormat)(m.MnuSystemInvoiceFormat, Sub(f) Ctl(Of ComboBox)(f, "CmbInvFormat").SelectedIndex = 1, "INVFORMAT", "FORMAT 2")
            SaveDefault(Of FrmFiscalDates)(m.MnuSystemPostingPeriod, Sub(f)
                                                                         Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DFiscalStart").Value = New Date(2026, 1, 1)
                                                                         Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DFiscalEnd").Value = New Date(2026, 12, 31)
                                                                     End Sub, "date(FISCALEND)", "2026-12-31")
            Assert.DoesNotContain(Said, Function(s) s.Contains("SQL"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub WorkOrderDefaultsKeepACounterEqualToTheLastOrderOnFile()
        OpenCompany()
        Try
            Dim m As New FrmMain
            ' The counter holds the last order number used (7); a new order takes 8. Leaving the
            ' number box and saving must not move it on and skip a number.
            Exec("INSERT INTO WORDER (ORDERNUM) VALUES (6), (7)")
            Exec("UPDATE SYSVALUE SET ORDERNUM = 7")
            ' Focusing the order number box and then the lines box runs the number box's leave
            ' check without changing the number. The saved counter must stay 7 and no reset
            ' message may appear.
            SaveDefault(Of WODefault)(m.MnuSystemWODefault, Sub(f)
                                                               f.C1NOrderNum.Focus()
                                                               f.C1NWoLines.Focus()
                                                           End Sub, "ORDERNUM", 7)
            Assert.DoesNotContain("Work Order Number Already on File. Resetting to Last Work Order Number on File.", Said)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub LogoAndDocumentEditorLetter()
        OpenCompany()
        Try
            Dim m As New FrmMain
            ' A 40 × 20 bitmap is written into the company folder. The logo screen must copy it to
            ' Logo.Bmp in the user data folder, which is checked by file length.
            Dim cBmp = Path.Combine(SysVar.iDataFilePath, "shop.bmp")
            Using b As New System.Drawing.Bitmap(40, 20)
                b.Save(cBmp, System.Drawing.Imaging.ImageFormat.Bmp)
            End Using
            Ans(Of Logo)(Sub(f)
                                Ctl(Of TextBox)(f, "TxtFileName").Text = cBmp
                                Ctl(Of Button)(f, "BtnSave").PerformClick()
                            End Sub)
            m.MnuSystemLogo.PerformClick()
            Assert.Equal(New FileInfo(cBmp).Length, New FileInfo(SysFunc.ReturnUserDataPath() & "Logo.Bmp").Length)

            ' The letter layout is placed beside the program, where the document editor reads it.
            BesideProgram("LETTER.FLXR")
            Dim lDone As Boolean = False
            Ans(Of FrmLetter)(Sub(f)
                                     Ctl(Of TextBox)(f, "TxtLetterName").Text = "THANK YOU"
                                     Ctl(Of C1.Win.C1Editor.C1Editor)(f, "C1EditorLetter").Text = "Thank you for your business."
                                     ' The save button is clicked through ClickTool so that the
                                     ' strip's own click handling runs.
                                     ClickTool(f.TSMenuSave)
                                     f.Dispose()
                                     lDone = True
                                 End Sub)
            m.MnuSystemDocumentEditor.PerformClick()
            ' The editor is waited for because its answer runs on a timer tick after the menu
            ' click.
            WaitFor(Function() lDone)
            Assert.Contains("Thank you for your business.", CStr(Scalar("SELECT LETTERTEXT FROM LETTERS WHERE LETTERNAME = 'THANK YOU'")))
            ' The layout the letter prints into, read as FrmLetter reads it.
            Dim rep As New C1.Win.FlexReport.C1FlexReport
            ' The layout file is loaded by the report name it holds. The editor fills the fields
            ' named here, so each must exist with the right field type.
            rep.Load(Path.Combine(Application.StartupPath, "LETTER.FLXR"), "LETTERS")
            Assert.IsType(Of C1.Win.FlexReport.ImageField)(rep.Fields("Logo"))
            Assert.IsType(Of C1.Win.FlexReport.TextField)(rep.Fields("CompName"))
            Assert.IsType(Of C1.Win.FlexReport.TextField)(rep.Fields("COMPADDR"))
            Assert.IsType(Of C1.Win.FlexReport.CustomFields.SuperLabel)(rep.Fields("LETTERDATA"))
            Assert.DoesNotContain(Said, Function(s) s.Contains("SQL"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub DocumentEditorNewThenDeleteKeepsTheSavedLetter()
        OpenCompany()
        Try
            Dim m As New FrmMain
            Dim lDone As Boolean = False
            Ans(Of FrmLetter)(Sub(f)
                                     Ctl(Of TextBox)(f, "TxtLetterName").Text = "THANK YOU"
                                     Ctl(Of C1.Win.C1Editor.C1Editor)(f, "C1EditorLetter").Text = "Thank you for your business."
                                     ClickTool(f.TSMenuSave)
                                     ' New clears the screen, and the unsaved "DRAFT" name is then
                                     ' deleted. The delete must not reach the saved letter, so
                                     ' exactly one "THANK YOU" row remains.
                                     ClickTool(f.TSMenuNew)
                                     Ctl(Of TextBox)(f, "TxtLetterName").Text = "DRAFT"
                                     ClickTool(f.TSMenuDelete)
                                     f.Dispose()
                                     lDone = True
                                 End Sub)
            m.MnuSystemDocumentEditor.PerformClick()
            WaitFor(Function() lDone)
            Assert.Equal(1L, Count("LETTERS", "LETTERNAME = 'THANK YOU'"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ChequeLayoutGridResetLicenceAndAbout()
        OpenCompany()
        Try
            Dim m As New FrmMain
            BesideProgram("CHEQ_VSI.FLXR")
            Ans(Of CheqDesign)(Sub(f)
                                      ' The cheque screen shows the layout file as text, so the
                                      ' XML's <Reports> element must be in the box.
                                      Assert.Contains("<Reports>", Ctl(Of TextBox)(f, "TxtLayout").Text)
                                      Ctl(Of Button)(f, "BtnSave").PerformClick()
                                      Ctl(Of Button)(f, "BtnExit").PerformClick()
                                  End Sub)
            m.MnuSystemChequelayout.PerformClick()
            Assert.Contains("Cheque Layout Saved.", Said)

            ' Resetting the grid layout must delete only the rows of the user logged in (ADMINSYS)
            ' and leave the other user's rows.
            Exec("INSERT INTO GRLAYOUT (USERID, GRIDNAME) VALUES ('ADMINSYS', 'DbGCust'), ('OTHER', 'DbGCust')")
            m.MnuSystemGridLayout.PerformClick()
            Assert.Equal(0L, Count("GRLAYOUT", "USERID = 'ADMINSYS'"))
            Assert.Equal(1L, Count("GRLAYOUT", "USERID = 'OTHER'"))

            ' Leaving the licence screen without a key keeps the program unlicensed. About must
            ' then name the demo and the open file.
            Ans(Of LicKey)(Sub(f) Ctl(Of Button)(f, "BtnExit").PerformClick())
            m.MnuSystemLicense.PerformClick()
            Assert.False(SysVar.iLicense)
            m.MnuSystemAbout.PerformClick()
            Assert.Contains(Said, Function(s) s.Contains("DEMO SYSTEM") AndAlso s.Contains("TEST.VDB6"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CompanyNameWithASpaceAndNoKeyStartsAsDemoAndEmptyKeyIsRefused()
        NewCompany()
        Assert.True(DBFOpen.OpenMainVDBFile())
        Exec("UPDATE SYSVALUE SET COMPANY = 'SYS TRUCK REPAIR LTD'")
        CloseCompany()
        ' The file must be absent, so the start runs with no key on disk.
        Assert.False(File.Exists(SysFunc.ReturnUserDataPath() & "AABSG.Txt"))
        Dim m = StartMain()
        ' The name with spaces must be read as it stands, and the program must start unlicensed,
        ' with About showing the demo text.
        Assert.Equal("SYS TRUCK REPAIR LTD", SysVar.iClientName)
        Assert.False(SysVar.iLicense)
        m.MnuSystemAbout.PerformClick()
        Assert.Contains(Said, Function(s) s.Contains("DEMO SYSTEM"))

        ' Save with the four boxes left empty.
        Ans(Of LicKey)(Sub(f)
                              Ctl(Of Button)(f, "BtnSave").PerformClick()
                              If Not f.IsDisposed AndAlso f.Visible Then Ctl(Of Button)(f, "BtnExit").PerformClick()
                          End Sub)
        m.MnuSystemLicense.PerformClick()
        Assert.Contains("Not a Valid License Key", Said)
        Assert.False(SysVar.iLicense)
        ' The test ends by exiting the program, because it opened its own company without
        ' OpenCompany's Finally.
        m.MnuFileExit.PerformClick()
        WaitFor(Function() m.IsDisposed)
    End Sub

    <Fact>
    Public Sub ArchiveDropsClosedPaidInvoicesUpToTheDate()
        OpenCompany()
        Try
            Dim m As New FrmMain
            ' Invoice 1001 is closed, paid and dated before the cut-off, and 1002 is open and due.
            ' Each has one labour line.
            Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, INVDATE, INVSTAT, STATUS, VOID, ORDERNUM) VALUES (1001, 'C1', '2025-01-10', 'CLOSED', 'PAID', 0, 0), (1002, 'C1', '2025-01-11', 'OPEN', 'DUE', 0, 0)")
            Exec("INSERT INTO INVLAB (INVOICE, LABNO) VALUES (1001, 'L1'), (1002, 'L1')")
            Ans(Of FrmArchive)(Sub(f)
                                      Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DToDate").Value = New Date(2025, 12, 31)
                                      Ctl(Of Button)(f, "BtnProceed").PerformClick()
                                      Ctl(Of Button)(f, "BtnExit").PerformClick()
                                  End Sub)
            m.MnuSystemArchive.PerformClick()
            Assert.Contains("Transfer to History Complete", Said)
            ' Archiving must remove 1001 and its labour line, and leave 1002's line in place.
            Assert.Equal(0L, Count("INVOICE", "INVOICE = 1001"))
            Assert.Equal(0L, Count("INVLAB", "INVOICE = 1001"))
            Assert.Equal(1L, Count("INVLAB", "INVOICE = 1002"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub IntegrityCheckFixDatesAndInvoiceAudit()
        OpenCompany()
        Try
            Dim m As New FrmMain
            Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, INVDATE, TOTAL, AMT_PAID, OUTSTAND, STATUS) VALUES (1001, 'C1', '2026-01-10', 100, 100, 0, 'PAID')")
            ' The invoice shows as paid in full. Its transactions sum to 100 − 99.5 = 0.5, so 0.5
            ' is still owed.
            Exec("INSERT INTO TRANS (INVOICE, CUST_ID, TOTAL) VALUES (1001, 'C1', 100), (1001, 'C1', -99.5)")
            Ans(Of DataInteg)(Sub(f) Ctl(Of Button)(f, "BtnCheck").PerformClick())
            m.MnuSystemDataIntegrity.PerformClick()
            WaitFor(Function() Said.Contains("Done"))
            ' The integrity screen stays open after reporting Done. It is found among the open
            ' forms and closed with its own Exit.
            Dim fi = Application.OpenForms.OfType(Of DataInteg).FirstOrDefault
            Ctl(Of Button)(fi, "BtnExit").PerformClick()
            Assert.True(fi.IsDisposed)
            If fi IsNot Nothing Then fi.Dispose()

            ' Said is cleared so that "Done" must come from the file update rather than from the
            ' integrity check.
            Said.Clear()
            m.MnuSystemFileUpdate.PerformClick()
            Assert.Contains("Done", Said)

            Dim lDone As Boolean = False
            Ans(Of FrmCheck)(Sub(f)
                                    ' The invoice audit loads its list and picks the first row,
                                    ' which is invoice 1001. Its button must set OUTSTAND to the
                                    ' 0.5 the transactions leave and the status to DUE.
                                    Ctl(Of Button)(f, "BtnLoad").PerformClick()
                                    Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGPay").Bookmark = 0
                                    Ctl(Of Button)(f, "BtnFix").PerformClick()
                                    f.Dispose()
                                    lDone = True
                                End Sub)
            m.MnuSystemTruckIDUpdate.PerformClick()
            WaitFor(Function() lDone)
            Assert.Equal(0.5, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1001")))
            Assert.Equal("DUE", CStr(Scalar("SELECT STATUS FROM INVOICE WHERE INVOICE = 1001")).Trim)
            Assert.DoesNotContain(Said, Function(s) s.Contains("SQL"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub FileUpdateDropsTheDuplicateCoreRowAfterAnUnpairedRow()
        OpenCompany()
        Try
            Dim m As New FrmMain
            ' Row 1 has its own part. Rows 2 and 3 share part and date and differ only in DETID.
            ' The update must drop row 3 and keep the other two.
            Exec("INSERT INTO COREADJ (COREADJID, PARTNO, ADJDATE, DETID) VALUES (1, 'A1', '2026-01-10', 0), (2, 'P1', '2026-01-12', 0), (3, 'P1', '2026-01-12', 7)")
            m.MnuSystemFileUpdate.PerformClick()
            Assert.Contains("Done", Said)
            Assert.Equal(0L, Count("COREADJ", "COREADJID = 3"))
            Assert.Equal(2L, Count("COREADJ", "1 = 1"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub InventoryResetAndZeroing()
        OpenCompany()
        Try
            Dim m As New FrmMain
            ' P1 is active and P2 inactive. Adjustments add 5 to P1 and 4 to P2, and an invoice
            ' takes 2 of P1.
            Exec("INSERT INTO PARTS (PARTNO, QTY, QTYIN, QTYOUT, ACTIVE) VALUES ('P1', 9, 9, 0, 1), ('P2', 4, 4, 0, 0)")
            Exec("INSERT INTO INADJ (PARTNO, QTY) VALUES ('P1', 5), ('P2', 4)")
            Exec("INSERT INTO INVPART (PARTNO, QTY) VALUES ('P1', 2)")
            Dim lDone As Boolean = False
            Ans(Of ResetInventory)(Sub(f)
                                          Ctl(Of Button)(f, "BtnReset").PerformClick()
                                          f.Dispose()
                                          lDone = True
                                      End Sub)
            m.MnuSystemResetInventory.PerformClick()
            WaitFor(Function() lDone)
            ' The reset rebuilds the stock from adjustments less invoiced parts, so P1 becomes 5 −
            ' 2 = 3.
            Assert.Equal(3L, CLng(Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'")))

            Ans(Of PartsClearInActive)(Sub(f) Ctl(Of Button)(f, "BtnProceed").PerformClick())
            m.MnuPartsInActiveInventoryZero.PerformClick()
            ' Zeroing inactive parts clears only P2. P1 keeps 3.
            Assert.Equal(0L, CLng(Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P2'")))
            Assert.Equal(3L, CLng(Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'")))
            Ans(Of PartsClear)(Sub(f) Ctl(Of Button)(f, "BtnProceed").PerformClick())
            m.MnuSystemAllInventoryToZero.PerformClick()
            Assert.Equal(0L, CLng(Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'")))
            ' Zeroing all stock must record P1's removal as an adjustment of −3, the amount that
            ' was on hand.
            Assert.Equal(1L, Count("INADJ", "PARTNO = 'P1' AND QTY = -3"))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    ' ---------------------------------------------------------------- File

    <Fact>
    Public Sub ReIndexAndBackupLeaveAFileThatOpens()
        OpenCompany()
        Try
            Dim m As New FrmMain
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY) VALUES ('" & SysFunc.FillInSpace("ACME", 20) & "', 'Acme Trucking')")
            Ans(Of ReIndex)(Sub(f)
                                   ' Every table box on the reindex screen must start checked.
                                   Assert.True(AllControls(f).OfType(Of CheckBox)().All(Function(cb) cb.Checked))
                                   f.BtnIndex.PerformClick()
                                   f.BtnExit.PerformClick()
                               End Sub)
            m.MnuFileReIndex.PerformClick()
            Assert.False(SysVar.VDatabase.IsClosed)
            ' After reindexing, the file must still be open and the padded key must still be
            ' found.
            Assert.Equal("Acme Trucking", DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", SysFunc.FillInSpace("ACME", 20), "COMPANY", "").Trim)
            Assert.DoesNotContain(Said, Function(s) s.Contains("CANNOT"))

            Dim cBack = Path.Combine(Path.GetTempPath(), "dralevo-" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(cBack)
            ' The backup screen's folder browser is cancelled by AnswerBoxes, so the test types
            ' the folder itself.
            Ans(Of Backup)(Sub(f)
                                  Ctl(Of TextBox)(f, "TxtPath").Text = cBack
                                  Ctl(Of Button)(f, "BtnBackup").PerformClick()
                                  If Not f.IsDisposed AndAlso f.Visible Then Ctl(Of Button)(f, "BtnExit").PerformClick()
                              End Sub)
            m.MnuFileBackup.PerformClick()
            Assert.False(SysVar.VDatabase.IsClosed)
            m.Dispose()
            CloseCompany()
            ' The trailing separator is needed because the file name is appended straight after
            ' the path.
            SysVar.iDataFilePath = cBack & Path.DirectorySeparatorChar
            Assert.True(DBFOpen.OpenMainVDBFile())
            ' The copy in the backup folder is opened as the company file and must hold the
            ' customer written before the backup.
            Assert.Equal(1L, Count("CUSTOMER", "CUST_ID = 'ACME'"))
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>A tool strip button clicked as the user clicks it (Mono's PerformClick skips the strip's ItemClicked).</summary>
    Private Shared Sub ClickTool(ByVal item As ToolStripItem)
        ' OnItemClicked is protected, so it is found by reflection and invoked on the item's
        ' owning strip with the item's click arguments.
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Returns each child followed by all of its descendants, depth first. Screens can then be
        ' searched for controls inside panels and group boxes.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function
    <Fact>
    Public Sub FileCreateNewThenOpenExisting()
        ' NewCompany returns the folder that holds TEST.VDB6, and that folder is opened again at
        ' the end.
        Dim cFirst = NewCompany()
        Dim m = StartMain()

        BesideProgram("Repair.VDB6")
        Dim cNext = Path.Combine(Path.GetTempPath(), "dralevo-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(cNext)
        Ans(Of NewSet)(Sub(f)
                              Ctl(Of TextBox)(f, "TxtPath").Text = cNext
                              Ctl(Of TextBox)(f, "TxtFileName").Text = "NEXT"
                              Ctl(Of Button)(f, "BtnSave").PerformClick()
                          End Sub)
        ' Creating a company logs in again, so the login answers are set before the menu click.
        Login("ADMINSYS", "ADMINSYS", False)
        m.MnuFileCreateNew.PerformClick()
        Assert.Equal("NEXT.VDB6", SysVar.iDataFileName)
        Assert.EndsWith("NEXT.VDB6", m.Text)
        ' The new file starts with no customers.
        Assert.Equal(0L, Count("CUSTOMER", "1 = 1"))

        Ans(Of SelVdb)(Sub(f)
                              ' The file-select screen must show the full path of the file now
                              ' open.
                              Assert.Equal(SysVar.iDataFilePath & "NEXT.VDB6", Ctl(Of Label)(f, "LblPath").Text)
                              Ctl(Of CheckBox)(f, "ChkExisting").Checked = True
                              Ctl(Of Button)(f, "BtnNext").PerformClick()
                          End Sub)
        ' The first company's folder and TEST.VDB6 are typed, and the program must switch back to
        ' that file and keep it open.
        Ans(Of DataPath)(Sub(f)
                                Ctl(Of TextBox)(f, "TxtPath").Text = cFirst
                                Ctl(Of TextBox)(f, "TxtFileName").Text = "TEST.VDB6"
                                Ctl(Of Button)(f, "BtnSave").PerformClick()
                            End Sub)
        Login("ADMINSYS", "ADMINSYS", False)
        m.MnuFileOpenExisting.PerformClick()
        Assert.Equal("TEST.VDB6", SysVar.iDataFileName)
        Assert.EndsWith("TEST.VDB6", m.Text)
        Assert.False(SysVar.VDatabase.IsClosed)
        m.MnuFileExit.PerformClick()
        WaitFor(Function() m.IsDisposed)
    End Sub

    <Fact>
    Public Sub FileOpenExistingSwitchesByBrowseAndByList()
        Dim cOther = NewCompany()
        ' The first company's file is renamed OTHER.VDB6. The second NewCompany makes another
        ' TEST.VDB6 in a new folder.
        File.Move(cOther & "TEST.VDB6", cOther & "OTHER.VDB6")
        NewCompany()
        ' As File > Create a New Company Data File leaves them: the list holds the open file only.
        Dim m = StartMain("Path.Txt", "DataFile.Txt")

        ' Browse picks the other file; then the list, which now holds both, picks its first row back.
        For Each cWant In {"OTHER.VDB6", "TEST.VDB6"}
            Ans(Of SelVdb)(Sub(f)
                                  Ctl(Of CheckBox)(f, "ChkExisting").Checked = True
                                  Ctl(Of Button)(f, "BtnNext").PerformClick()
                              End Sub)
            Ans(Of DataPath)(Sub(f)
                                    If cWant = "OTHER.VDB6" Then
                                        ' Set before Browse, so AnswerBoxes types this name into
                                        ' the file dialog and opens it.
                                        FileToPick = cOther & "OTHER.VDB6"
                                        Ctl(Of Button)(f, "BtnBrowse").PerformClick()
                                    Else
                                        ' Row 0 of the file list, which by now holds both files,
                                        ' is picked to return to TEST.VDB6.
                                        Ctl(Of C1.Win.C1List.C1Combo)(f, "C1CFilePath").SelectedIndex = 0
                                    End If
                                    Ctl(Of Button)(f, "BtnSave").PerformClick()
                                    If f.DialogResult = DialogResult.None Then
                                        ' Refused: the open file is opened again, so the checks below fail.
                                        Ctl(Of TextBox)(f, "TxtPath").Text = SysVar.iDataFilePath
                                        Ctl(Of TextBox)(f, "TxtFileName").Text = SysVar.iDataFileName
                                        Ctl(Of Button)(f, "BtnSave").PerformClick()
                                    End If
                                End Sub)
            ' Opening a file logs in again, so the login answers are set before each menu click.
            Login("ADMINSYS", "ADMINSYS", False)
            m.MnuFileOpenExisting.PerformClick()
            Assert.Equal(cWant, SysVar.iDataFileName)
            Assert.EndsWith(cWant, m.Text)
        Next
        m.MnuFileExit.PerformClick()
        WaitFor(Function() m.IsDisposed)
    End Sub

    ''' <summary>Opening a file while no earlier file is listed (no DataFile.Txt yet) lists it in DataFile.Txt.</summary>
    <Fact>
    Public Sub DataPathOpenListsTheFileWhenNoneWasListed()
        Dim cDir = NewCompany()
        ' Deleted so that no file is listed when DataPath opens.
        File.Delete(SysFunc.ReturnUserDataPath() & "DataFile.Txt")
        Dim dp As New DataPath
        Ans(Of DataPath)(Sub(f)
                                Ctl(Of TextBox)(f, "TxtPath").Text = cDir
                                Ctl(Of TextBox)(f, "TxtFileName").Text = "TEST.VDB6"
                                Ctl(Of Button)(f, "BtnSave").PerformClick()
                            End Sub)
        Assert.Equal(DialogResult.OK, dp.ShowDialog())
        dp.Dispose()
        Assert.True(File.Exists(SysFunc.ReturnUserDataPath() & "DataFile.Txt"))
        ' The entry is written in Write form: the folder and the file name, each in double quotes,
        ' separated by a comma.
        Assert.Contains("""" & cDir & """,""TEST.VDB6""", File.ReadAllText(SysFunc.ReturnUserDataPath() & "DataFile.Txt"))
    End Sub
End Class
