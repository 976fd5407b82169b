' Lets the user list customers who have closed, unvoided, due invoices dated up to a chosen date,
' tick them in a grid, and then preview, print or e-mail a statement of account for each ticked
' customer. Every output path builds the one shared C1 print document, Pdoc, by setting a page
' header and footer and then calling PrintStatements for each customer. PrintStatements queries
' that customer's invoices and renders them through MakeBody and FillStateDetail. The grid's
' seventh column, SELECTED, holds the only selection state, and every button rescans it row by
' row. E-mailing exports each statement to a PDF in the user data folder and either sends it over
' SMTP, using settings that LoadEmailDefaults reads from SYSVALUE, or hands it to an EMail form
' when only one customer is ticked.
Option Compare Text
Option Explicit On
Imports VistaDB.Provider
Imports C1.C1Preview
Imports System.Net.Mail
Imports System.Net

''' <summary>
''' Because Option Compare Text is set at the top, every = and &lt;&gt; string comparison in this
''' class ignores case, so checks such as the active-control name and the SELECTED column name match
''' in any letter case.
''' </summary>
Public Class PrEmailOutStand
    ''' <summary>
    ''' Until LoadEmailDefaults runs, these SMTP settings hold only their type defaults (Nothing for
    ''' the strings). BtnEmail_Click therefore calls it before any SendEMailNow call reads them, and
    ''' it calls it once per batch rather than once per message.
    ''' </summary>
    Dim cEmailServer As String
    Dim cSmTpUser As String
    Dim cSmTpPass As String
    Dim nSmTpPort As Integer
    Dim lSmTpSSL As Boolean
    Dim lCC_ReqEmail As Boolean
    ''' <summary>
    ''' First resets every setting (no server, no credentials, port 25, no SSL) and then copies
    ''' values from SYSVALUE. If the table has several rows, the last row wins. If it has none, or
    ''' the user cancels the query, the defaults stay, which leaves cEmailServer empty and makes
    ''' BtnEmail_Click stop before sending anything.
    ''' </summary>
    Private Sub LoadEmailDefaults()
        Dim lTrySQL As Boolean = True
        Dim SQLTrapDefaults As New DataSet
        Dim nI As Integer

        cEmailServer = ""
        cSmTpPass = ""
        cSmTpUser = ""
        nSmTpPort = 25
        lSmTpSSL = False
        lCC_ReqEmail = False

        Dim cSqlDefaults As String = "SELECT EMAILSERVER, SMTPUSER, SMTPPASS, SMTPPORT, SMTPSSL, CC_REQEMAIL FROM SYSVALUE"

        ' After each error message the query is retried, and the loop ends once it succeeds or the
        ' user cancels. The same pattern is used for every other While lTrySQL loop here.
        While lTrySQL
            Try
                Dim DataAdpt As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlDefaults.ToString, TConn)
                }
                DataAdpt.Fill(SQLTrapDefaults, "SYSVALUE")
                lTrySQL = False
                DataAdpt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, CType(MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, MsgBoxStyle), "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTrySQL = False
                    ' On cancel an empty SYSVALUE table is added, so the row loop below sees zero
                    ' rows instead of failing on a missing table.
                    If Not SQLTrapDefaults.Tables.Contains("SYSVALUE") Then SQLTrapDefaults.Tables.Add("SYSVALUE")
                End If
            End Try
        End While

        For nI = 0 To SQLTrapDefaults.Tables("SYSVALUE").Rows.Count - 1
            cEmailServer = SQLTrapDefaults.Tables("SYSVALUE").Rows(nI).Item("EMAILSERVER").ToString.Trim
            cSmTpUser = SQLTrapDefaults.Tables("SYSVALUE").Rows(nI).Item("SMTPUSER").ToString.Trim
            cSmTpPass = SQLTrapDefaults.Tables("SYSVALUE").Rows(nI).Item("SMTPPASS").ToString.Trim
            nSmTpPort = CInt(SQLTrapDefaults.Tables("SYSVALUE").Rows(nI).Item("SMTPPORT"))
            lSmTpSSL = CBool(SQLTrapDefaults.Tables("SYSVALUE").Rows(nI).Item("SMTPSSL"))
            lCC_ReqEmail = CBool(SQLTrapDefaults.Tables("SYSVALUE").Rows(nI).Item("CC_REQEMAIL"))
        Next

        SQLTrapDefaults.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the customer list bound to DbGCust, with one row per customer who has at least one
    ''' qualifying invoice. It uses the same date, status, void and bad-debt filters that
    ''' PrintStatements applies to each invoice, so the list and the statements agree. The literal
    ''' 'False' AS SELECTED gives every row an unticked selection column at index 6, after CUST_ID,
    ''' COMPANY, ADDR1, CONTACT, BALANCE and EMAIL.
    ''' </summary>
    Private Sub LoadOutData()
        Dim dToDate As Date = Date.Now
        ' A blank to-date means today for the list. PrintStatements applies the same
        ' fallback.
        If Not Me.C1DToDate.ValueIsDbNull Then dToDate = CDate(Me.C1DToDate.Value)
        Dim lTrySQL As Boolean = True
        Dim cSqlString As String
        Dim cFields As String
        Dim dsCustomer As New DataSet

        cFields = "DISTINCT CUSTOMER.CUST_ID, CUSTOMER.COMPANY, CUSTOMER.ADDR1, CUSTOMER.CONTACT, CUSTOMER.BALANCE, CUSTOMER.EMAIL, 'False' AS SELECTED"
        cSqlString = "SELECT " & cFields.ToString & " FROM CUSTOMER INNER JOIN INVOICE ON CUSTOMER.CUST_ID = INVOICE.CUST_ID"
        ' Only the date part of dToDate is passed through RetDBDateFormatTime and put into the SQL
        ' text, so the time of day at which the form was used does not shift the cutoff.
        cSqlString = cSqlString & " WHERE INVDATE <= '" & RetDBDateFormatTime(dToDate.Date) & "'"
        cSqlString = cSqlString & " AND INVSTAT = 'CLOSED' AND VOID = False AND STATUS = 'DUE '"
        ' Bad-debt invoices are left out unless ChkBadDebt is ticked. PrintStatements reads the
        ' same checkbox at render time, so changing it after loading changes the statements but
        ' not the list until Load is pressed again.
        If Not ChkBadDebt.Checked Then
            cSqlString = cSqlString.ToString & " AND BADDEBT = False"
        End If
        cSqlString = cSqlString.ToString & " ORDER BY CUSTOMER.CUST_ID"

        While lTrySQL
            Try
                Dim DataAdpt As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlString.ToString, TConn)
                }
                DataAdpt.Fill(dsCustomer, "CUSTOMER")
                ' Binding replaces the grid's data with the new dataset, whose SELECTED values are
                ' all 'False', so every row starts unticked again after each load.
                Me.DbGCust.SetDataBinding(dsCustomer, "CUSTOMER", True)
                lTrySQL = False
                DataAdpt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, CType(MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, MsgBoxStyle), "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ' Cancel leaves the sub before the column-6 checkbox setup below runs, so the
                    ' grid keeps whatever binding it had before.
                    Exit Sub
                End If
            End Try
        End While
        ' Column 6 is SELECTED. FetchStyle makes the grid raise FetchCellStyle for it. The value
        ' items below translate the strings "True" and "False" into a checkbox, so users tick a
        ' text column directly, and later scans compare the cell text with "TRUE".
        Me.DbGCust.Splits(0).DisplayColumns(6).FetchStyle = True
        Dim s As New C1.Win.C1TrueDBGrid.ValueItemCollection()
        s.Add(New C1.Win.C1TrueDBGrid.ValueItem("True", "True"))
        s.Add(New C1.Win.C1TrueDBGrid.ValueItem("False", "False"))
        Me.DbGCust.Columns(6).ValueItems.Values = s
        'Translate
        Me.DbGCust.Columns(6).ValueItems.Translate = True
        'Presentation
        Me.DbGCust.Columns(6).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
    End Sub
    ''' <summary>
    ''' Scans every row of split 0 and stops at the first whose SELECTED cell reads true in any
    ''' letter case. An empty grid returns False, which makes each action button show its Selection
    ''' Required message and return.
    ''' </summary>
    Private Function SeeIfAnySelected() As Boolean
        Dim lReturn As Boolean = False
        Dim nRow As Integer
        For nRow = 0 To ((Me.DbGCust.Splits(0).Rows.Count) - 1)
            If Me.DbGCust.Item(nRow, 6).ToString.Trim.ToUpper = "TRUE" Then
                lReturn = True
                Exit For
            End If
        Next
        Return lReturn
    End Function
    ''' <summary>
    ''' Runs the same scan as SeeIfAnySelected but without exiting early. BtnEmail_Click uses the
    ''' count to choose between the unattended batch (more than one tick) and the interactive EMail
    ''' form (exactly one tick).
    ''' </summary>
    Private Function CountSelectedLines() As Integer
        Dim lReturn As Integer = 0
        Dim nRow As Integer
        For nRow = 0 To ((Me.DbGCust.Splits(0).Rows.Count) - 1)
            If Me.DbGCust.Item(nRow, 6).ToString.Trim.ToUpper = "TRUE" Then
                lReturn = lReturn + 1
            End If
        Next
        Return lReturn
    End Function

    ''' <summary>
    ''' Disposes the shared print document when the form closes; no handler in this form can use
    ''' Pdoc after this point.
    ''' </summary>
    Private Sub PrEmailOutStand_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Pdoc.Dispose()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Turns Enter into a Tab press so that it moves focus between fields. TxtMessage is excluded
    ''' so that Enter can still break lines in the e-mail body.
    ''' </summary>
    Private Sub PrEmailOutStand_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If Me.ActiveControl.Name.ToString.ToUpper <> "TXTMESSAGE" Then
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the tooltips and seeds the message box with whatever ReturnEmailSignature returns for
    ''' its current text. It defaults the to-date to GetLastDatoftheMonth of the date 30 days before
    ''' now and turns on the grid filter bar; the grid stays empty until Load is clicked.
    ''' </summary>
    Private Sub PrEmailOutStand_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadSysLogoFile()
        ToolTip.SetToolTip(Me.C1DToDate, "Enter To Invoice Date to Select Outstanding Invoices To")
        ToolTip.SetToolTip(Me.C1NOver60, "Enter Number of days Invoices that are overdue. Invoices over or equal will be highlighted")
        ToolTip.SetToolTip(Me.BtnLoad, "Load Customer Data based on search criteria entered/selected")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit E-Mail / Print Customer Outstanding Invoice Statement")
        ToolTip.SetToolTip(Me.BtnEmail, "E-Mail Customer Outstanding Invoice Statement To Invoice Date in PDF Format to all customers selected")
        ToolTip.SetToolTip(Me.TxtMessage, "Enter message to email with the E-Mail / Print Customer Outstanding Invoice Statement To Invoice Date")
        ToolTip.SetToolTip(Me.BtnSelectAll, "Click to Select Customers to E-Mail / Print Customer Outstanding Invoice Statement To Invoice Date")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Customer Outstanding Invoice list To Invoice Date")
        ToolTip.SetToolTip(Me.ChkBadDebt, "Check to Include Invoices marked as bad debt")
        Me.TxtMessage.Text = ReturnEmailSignature(Me.TxtMessage.Text.ToString)
        Me.C1DToDate.Value = GetLastDatoftheMonth(DateAdd(DateInterval.Day, -30, Date.Now))
        Me.DbGCust.FilterBar = True
        SetFilterEscapeChar(Me.DbGCust)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Nothing else runs unless at least one row is ticked and the user answers Yes to the
    ''' confirmation that follows.
    ''' </summary>
    Private Sub BtnEmail_Click(sender As Object, e As EventArgs) Handles BtnEmail.Click
        Dim lFound As Boolean = False
        lFound = SeeIfAnySelected()
        If Not lFound Then
            MsgBox("Please Select Customer(s) to E-Mail Customer Outstanding Invoice Statement To Invoice Date.", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Selection Required")
            Return
        End If

        Dim oStat As FrmStatus
        Dim cThisCust As String
        Dim cEmail As String
        Dim cEmail2 As String
        Dim cEmail3 As String
        Dim cFolder As String
        Dim nCounter As Integer
        Dim cSql As String
        Dim lTrySQL As Boolean
        Dim InvDataSet As System.Data.DataSet
        Dim nRow As Integer
        Dim nRow2 As Integer
        Dim z As Integer
        Dim EEmail As String
        Dim ESubject As String
        Dim nFilled As Integer = 0

        If MsgBox("E-Mail Customer Outstanding Invoice Statement To Invoice Date to all customers selected in PDF format?", MsgBoxStyle.YesNo, "E-Mail Customer Outstanding Invoice Statement To Invoice Date") = MsgBoxResult.Yes Then
            ' With more than one tick, statements go out unattended: the return address and SMTP
            ' server are checked, the form is locked, and each ticked customer is e-mailed if the
            ' primary address passes ValidateEmail and printed otherwise. With exactly one tick,
            ' the Else branch exports the PDF and opens the EMail form so the user sends it by
            ' hand.
            If CountSelectedLines() > 1 Then
                ' iUserEmail is the From address and is also copied on every message, so a blank
                ' value stops the batch before any statement is built.
                If iUserEmail.ToString.Trim.Length = 0 Then
                    MsgBox("Return E-Mail Address Required! Cannot send e-mails without Return address.", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Return E-Mail verification")
                    Return
                End If
                ' A missing server stops the batch here, before any PDF is exported or any page is
                ' printed.
                LoadEmailDefaults()
                If cEmailServer.ToString.Trim.Length = 0 Then
                    MsgBox("E-Mail Server address required. Cannot send e-mails without outgoing e-mail address.", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "SMTP Server address validation")
                    Return
                End If
                BtnSet(False)
                Cursor.Current = Cursors.WaitCursor

                oStat = New FrmStatus
                oStat.Show("Creating Customer Outstanding Invoice Statement To Invoice Date for each customer selected.... Please wait..... Statement will be printed for Customers with No e-mail or not valid address on file.")
                cFolder = ""
                nCounter = 0
                ' nCounter numbers the PDF file names and also drives the throttling further down.
                ' nFilled counts customers handled, whether they were e-mailed or printed.
                nFilled = 0
                For nRow = 0 To ((Me.DbGCust.Splits(0).Rows.Count) - 1)

                    If Me.DbGCust.Item(nRow, 6).ToString.Trim.ToUpper = "TRUE" Then
                        'create statement and attached and send
                        cThisCust = Me.DbGCust.Item(nRow, 0).ToString.Trim
                        ' The ID is passed through FillInSpace with width 20 before it is used as
                        ' the @CUSTID parameter. PrintStatements and FillCustInfo do the same, so
                        ' all three lookups use one form of the key.
                        cThisCust = FillInSpace(cThisCust.ToString, 20)
                        cEmail = ""
                        cEmail2 = ""
                        cSql = "SELECT CUST_ID, EMAIL, EMAIL2, EMAIL3 FROM CUSTOMER WHERE"
                        cSql = cSql.ToString & " CUST_ID = @CUSTID"
                        lTrySQL = True
                        InvDataSet = New DataSet
                        While lTrySQL
                            Try
                                Dim DataAdpt As New VistaDBDataAdapter With {
                                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, TConn)
                                }
                                DataAdpt.SelectCommand.Parameters.AddWithValue("@CUSTID", cThisCust.ToString)
                                DataAdpt.Fill(InvDataSet, "CUSTOMER")
                                lTrySQL = False
                                DataAdpt.Dispose()
                            Catch ex As Exception
                                If MsgBox(ex.Message, CType(MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, MsgBoxStyle), "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                                    lTrySQL = False
                                    ' On cancel an empty CUSTOMER table is substituted, so cEmail
                                    ' stays blank and this customer falls through to the print
                                    ' branch.
                                    If Not InvDataSet.Tables.Contains("CUSTOMER") Then InvDataSet.Tables.Add("CUSTOMER")
                                End If
                            End Try
                        End While

                        ' If the query returns several rows, the last row's addresses are used.
                        ' Only EMAIL and EMAIL2 are read here, each trimmed and lower-cased.
                        For nRow2 = 0 To InvDataSet.Tables("CUSTOMER").Rows.Count - 1
                            cEmail = InvDataSet.Tables("CUSTOMER").Rows(nRow2).Item("EMAIL").ToString.Trim.ToLower
                            cEmail2 = InvDataSet.Tables("CUSTOMER").Rows(nRow2).Item("EMAIL2").ToString.Trim.ToLower
                        Next
                        InvDataSet.Dispose()

                        ' Routing: a blank EMAIL sends the statement to the printer, an EMAIL that
                        ' fails ValidateEmail also prints it, and only a valid EMAIL leads to a
                        ' PDF and a send. EMAIL2 is only ever used as a CC.
                        If cEmail.ToString.Trim.Length > 0 Then
                            If ValidateEmail(cEmail.ToString) Then
                                nCounter = nCounter + 1
                                ' The loop always makes 1000 passes. Each pass rebuilds the name
                                ' from nCounter and advances nCounter when CheckIfFileInUse flags
                                ' that name, so the name from the last pass is the one used. For
                                ' example, with nCounter at 1, STAT_1 flagged and STAT_2 not,
                                ' every later pass rebuilds STAT_2. Str puts a leading space
                                ' before positive numbers, which is why the result is trimmed.
                                For z = 1 To 1000
                                    cFolder = "STAT_" & Str(nCounter).ToString.Trim
                                    If CheckIfFileInUse(cFolder.ToString) Then
                                        nCounter = nCounter + 1
                                    End If
                                Next z
                                cFolder = cFolder.ToString & ".PDF"

                                ' Margins and font are set for each customer ahead of StartDoc,
                                ' using the same values as the preview and print buttons, so
                                ' e-mailed and printed statements share one layout.
                                Me.Pdoc.AllowNonReflowableDocs = True
                                Me.Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
                                Me.Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
                                Me.Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
                                Me.Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
                                Me.Pdoc.Style.FontName = "Times New Roman"
                                ' MakeHeader and MakeFooter each replace Pdoc.PageLayout's header
                                ' or footer. They run before StartDoc, after it, and again inside
                                ' PrintStatements, so this customer's header is in place at every
                                ' stage. lFirst is True, so no page break comes before the only
                                ' statement in this document.
                                MakeHeader(cThisCust.ToString)
                                MakeFooter()
                                Me.Pdoc.StartDoc()
                                MakeHeader(cThisCust.ToString)
                                MakeFooter()
                                PrintStatements(cThisCust.ToString, True)
                                Me.Pdoc.EndDoc()
                                ' The PDF is written into ReturnUserDataPath, the same folder
                                ' MakeHeader reads Logo.Bmp from, and this full path is what
                                ' SendEMailNow attaches.
                                Me.Pdoc.Export(ReturnUserDataPath.ToString & cFolder.ToString, True)
                                ' An EMAIL2 that fails ValidateEmail is blanked so that
                                ' SendEMailNow leaves it off the CC line rather than adding an
                                ' address that did not validate.
                                If cEmail2.ToString.Trim.Length > 0 Then
                                    If Not ValidateEmail(cEmail2.ToString) Then
                                        cEmail2 = ""
                                    End If
                                End If
                                SendEMailNow(ReturnUserDataPath.ToString & cFolder.ToString, cEmail.ToString, cEmail2.ToString)
                                ' Every send is followed by a 1.5 second pause, and once nCounter
                                ' reaches 15 each later send also waits a further 15 seconds. With
                                ' no file names flagged, a batch of 20 e-mails pauses 14 × 1.5 + 6
                                ' × 16.5 = 120 seconds in all. Names skipped by CheckIfFileInUse
                                ' also raise nCounter, so the longer wait can start earlier.
                                System.Threading.Thread.Sleep(1500)
                                If nCounter >= 15 Then
                                    System.Threading.Thread.Sleep(15000)
                                End If
                                nFilled = nFilled + 1
                                ' Clearing Pdoc empties the document, so the next customer's
                                ' statement starts from a blank document instead of being
                                ' appended.
                                Me.Pdoc.Clear()

                            Else
                                'print
                                Me.Pdoc.AllowNonReflowableDocs = True
                                Me.Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
                                Me.Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
                                Me.Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
                                Me.Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
                                Me.Pdoc.Style.FontName = "Times New Roman"
                                MakeHeader(cThisCust.ToString)
                                MakeFooter()
                                Me.Pdoc.StartDoc()
                                MakeHeader(cThisCust.ToString)
                                MakeFooter()
                                PrintStatements(cThisCust.ToString, True)
                                Me.Pdoc.EndDoc()
                                Me.Pdoc.Print()
                                Me.Pdoc.Clear()
                                nFilled = nFilled + 1
                                GC.Collect()
                            End If

                        Else
                            'print
                            Me.Pdoc.AllowNonReflowableDocs = True
                            Me.Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
                            Me.Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
                            Me.Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
                            Me.Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
                            Me.Pdoc.Style.FontName = "Times New Roman"
                            MakeHeader(cThisCust.ToString)
                            MakeFooter()
                            Me.Pdoc.StartDoc()
                            MakeHeader(cThisCust.ToString)
                            MakeFooter()
                            PrintStatements(cThisCust.ToString, True)
                            Me.Pdoc.EndDoc()
                            Me.Pdoc.Print()
                            Me.Pdoc.Clear()
                            nFilled = nFilled + 1
                            GC.Collect()
                        End If
                    End If
                    ' Moving the grid bookmark to each row makes the current-row marker follow the
                    ' batch as it works down the list.
                    Me.DbGCust.Bookmark = nRow
                Next
                Cursor.Current = Cursors.WaitCursor
                oStat.Dispose()
                BtnSet(True)
                ' Printed customers also raise nFilled, so this message appears whenever at least
                ' one customer was handled, even if nothing was e-mailed. SendEMailNow reports its
                ' own errors and does not change the count.
                If nFilled > 0 Then
                    MsgBox("E-Mail(s) sent to server for delivery", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBoxStyle), "E-Mail Customer Outstanding Invoice Statement To Invoice Date")
                End If

            Else
                ' On the single-customer path the loop still scans every row, but only the ticked
                ' one is processed. EMAIL3 is also read here, without lower-casing, and the PDF is
                ' always made, even when no address is on file. This path does not call BtnSet.
                ' nCounter starts at 0, so the first name tried is STAT_0.
                For nRow = 0 To ((Me.DbGCust.Splits(0).Rows.Count) - 1)
                    If Me.DbGCust.Item(nRow, 6).ToString.Trim.ToUpper = "TRUE" Then
                        'create Invoice and attached and send
                        cThisCust = Me.DbGCust.Item(nRow, 0).ToString.Trim
                        cThisCust = FillInSpace(cThisCust.ToString, 20)
                        cEmail = ""
                        cEmail2 = ""
                        cEmail3 = ""
                        cSql = "SELECT CUST_ID, EMAIL, EMAIL2, EMAIL3 FROM CUSTOMER WHERE"
                        cSql = cSql.ToString & " CUST_ID = @CUSTID"
                        lTrySQL = True
                        InvDataSet = New DataSet
                        While lTrySQL
                            Try
                                Dim DataAdpt As New VistaDBDataAdapter With {
                                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, TConn)
                                }
                                DataAdpt.SelectCommand.Parameters.AddWithValue("@CUSTID", cThisCust.ToString)
                                DataAdpt.Fill(InvDataSet, "CUSTOMER")
                                lTrySQL = False
                                DataAdpt.Dispose()
                            Catch ex As Exception
                                If MsgBox(ex.Message, CType(MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, MsgBoxStyle), "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                                    lTrySQL = False
                                    If Not InvDataSet.Tables.Contains("CUSTOMER") Then InvDataSet.Tables.Add("CUSTOMER")
                                End If
                            End Try
                        End While

                        For nRow2 = 0 To InvDataSet.Tables("CUSTOMER").Rows.Count - 1
                            cEmail = InvDataSet.Tables("CUSTOMER").Rows(nRow2).Item("EMAIL").ToString.Trim.ToLower
                            cEmail2 = InvDataSet.Tables("CUSTOMER").Rows(nRow2).Item("EMAIL2").ToString.Trim.ToLower
                            cEmail3 = InvDataSet.Tables("CUSTOMER").Rows(nRow2).Item("EMAIL3").ToString.Trim
                        Next
                        InvDataSet.Dispose()
                        cFolder = "STAT"
                        For z = 1 To 1000
                            cFolder = "STAT_" & Str(nCounter).ToString.Trim
                            If CheckIfFileInUse(cFolder.ToString) Then
                                nCounter = nCounter + 1
                            End If
                        Next z
                        cFolder = cFolder.ToString & ".PDF"
                        Me.Pdoc.AllowNonReflowableDocs = True
                        Me.Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
                        Me.Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
                        Me.Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
                        Me.Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
                        Me.Pdoc.Style.FontName = "Times New Roman"
                        MakeHeader(cThisCust.ToString)
                        MakeFooter()
                        Me.Pdoc.StartDoc()
                        MakeHeader(cThisCust.ToString)
                        MakeFooter()
                        PrintStatements(cThisCust.ToString, True)
                        Me.Pdoc.EndDoc()
                        Me.Pdoc.Export(ReturnUserDataPath.ToString & cFolder.ToString, True)
                        EEmail = "INVOICE Attached in PDF format"
                        ESubject = "Re: Invoice Statement Attached"
                        ' The EMail form receives all three addresses, a fixed body and subject,
                        ' and the bare file name in cFolder without ReturnUserDataPath. It is
                        ' shown modally, so the loop continues only after the user closes it.
                        Dim frmSelect As New EMail(cEmail.ToString, cEmail2.ToString, cEmail3.ToString, EEmail, cFolder.ToString, ESubject.ToString)
                        frmSelect.ShowDialog(Me)
                        frmSelect.Dispose()
                        Me.Refresh()

                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends one statement: To goes to the customer's address, CC goes to the optional second
    ''' address and always to the sender, the body comes from TxtMessage, and the exported PDF is
    ''' attached. The client starts on port 25. Errors are shown in a message box and not rethrown,
    ''' so the batch carries on with the next customer.
    ''' </summary>
    Private Sub SendEMailNow(ByVal cFile As String, ByVal cEmail As String, ByVal cEmailcc As String)
        Dim cFrom As String
        Cursor.Current = Cursors.WaitCursor

        cFrom = iUserEmail.ToString.Trim
        Dim mail As New MailMessage
        Dim Attach As New Attachment(cFile.ToString.Trim)
        Dim client As New SmtpClient(cEmailServer.ToString, 25)
        Dim oEmail As New MailAddress(cFrom.ToString)
        Try
            With mail
                .To.Add(cEmail.ToString.Trim)
                .From = oEmail
                If cEmailcc.ToString.Trim.Length > 0 Then .CC.Add(cEmailcc.ToString.Trim)
                .CC.Add(cFrom.ToString.Trim)
                ' The subject shows the to-date as a month abbreviation, a two-digit day, a comma
                ' and the year, with no space after the comma.
                .Subject = "Outstanding Invoice List To " & Format(Me.C1DToDate.Value, "MMM dd,yyyy")
                .Body = Me.TxtMessage.Text.ToString.Trim
                ' The Disposition-Notification-To header asks the recipient's mail program to send
                ' a read receipt back to the sender's address.
                .Headers.Add("Disposition-Notification-To", "<" & cFrom.ToString.Trim & ">")
                .Attachments.Add(Attach)
            End With


            ' Because And is used, both lengths are always evaluated. If either the user or the
            ' password is blank, the message goes without credentials on port 25 and without SSL,
            ' whatever nSmTpPort and lSmTpSSL hold. A stored port of zero or less also keeps port
            ' 25.
            If cSmTpPass.ToString.Trim.Length > 0 And cSmTpUser.ToString.Trim.Length > 0 Then
                If nSmTpPort > 0 Then
                    client.Port = nSmTpPort
                End If
                If lSmTpSSL Then
                    client.EnableSsl = True
                End If
                client.Credentials = New  _
                        NetworkCredential(cSmTpUser.ToString.Trim,
                                          cSmTpPass.ToString.Trim)
            End If
            client.Send(mail)

        Catch ex As Exception
            MsgBox("There was an error sending the message: " & ex.ToString)
        End Try
        ' Disposing the message and the attachment closes the attachment's stream on the exported
        ' PDF once the send attempt is over, whether it succeeded or failed.
        mail.Dispose()
        Attach.Dispose()
        mail = Nothing
        Attach = Nothing
        client = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog, and FormClosing
    ''' then disposes Pdoc.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnLoad_Click(sender As Object, e As EventArgs) Handles BtnLoad.Click
        LoadOutData()
    End Sub

    ''' <summary>
    ''' Builds one document holding every ticked customer. The first loop only finds the first
    ''' ticked ID so that a header exists before StartDoc. The second loop renders each statement
    ''' with lFirst True only for the first one, so every later customer begins on a new page
    ''' through InvPageBreak. The finished document goes to PreviewNew and is cleared afterwards.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        Dim lFound As Boolean = False
        lFound = SeeIfAnySelected()
        If Not lFound Then
            MsgBox("Please Select Customer(s) to preview Customer Outstanding Invoice Statement To Invoice Date.", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Selection Required")
            Return
        End If
        If MsgBox("Preview Selected Customer Outstanding Invoice Statement To Invoice Date?", MsgBoxStyle.YesNo, "Preview Customer Outstanding Invoice Statement To Invoice Date") = MsgBoxResult.Yes Then
            Me.BtnSet(False)
            Dim nRow As Integer
            Dim cCust As String = ""
            Dim lFirst As Boolean = True
            Me.Pdoc.AllowNonReflowableDocs = True
            Me.Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
            Me.Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
            Me.Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
            Me.Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
            Me.Pdoc.Style.FontName = "Times New Roman"

            For nRow = 0 To ((Me.DbGCust.Splits(0).Rows.Count) - 1)
                If Me.DbGCust.Item(nRow, 6).ToString.Trim.ToUpper = "TRUE" Then
                    cCust = Me.DbGCust.Item(nRow, 0).ToString.Trim
                    cCust = FillInSpace(cCust.ToString, 20)
                    Exit For
                End If
            Next
            MakeHeader(cCust.ToString)
            MakeFooter()
            Me.Pdoc.StartDoc()


            For nRow = 0 To ((Me.DbGCust.Splits(0).Rows.Count) - 1)
                If Me.DbGCust.Item(nRow, 6).ToString.Trim.ToUpper = "TRUE" Then
                    cCust = Me.DbGCust.Item(nRow, 0).ToString.Trim
                    cCust = FillInSpace(cCust.ToString, 20)
                    MakeHeader(cCust.ToString)
                    MakeFooter()
                    PrintStatements(cCust.ToString, lFirst)
                    lFirst = False
                    ' Here only ticked rows move the bookmark; BtnPrint_Click moves it on every
                    ' row.
                    Me.DbGCust.Bookmark = nRow
                End If
            Next

            Me.Pdoc.EndDoc()
            Dim prwNew As New PreviewNew(Me.Pdoc, "Print Customer Outstanding Invoice Statement To Invoice Date", False)
            prwNew.ShowDialog(Me)
            prwNew.Dispose()
            Me.Pdoc.Clear()
            Me.BtnSet(True)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same two-pass build as the preview. The differences are that Pdoc is cleared first,
    ''' AllowNonReflowableDocs is not set here, and PreviewNew receives True as its third argument
    ''' instead of False.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Dim lFound As Boolean = False
        lFound = SeeIfAnySelected()
        If Not lFound Then
            MsgBox("Please Select Customer(s) to Print Customer Outstanding Invoice Statement To Invoice Date.", CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Selection Required")
            Return
        End If
        If MsgBox("Print Selected Customer Outstanding Invoice Statement To Invoice Date?", MsgBoxStyle.YesNo, "Print Customer Outstanding Invoice Statement To Invoice Date") = MsgBoxResult.Yes Then
            Me.BtnSet(False)
            Dim nRow As Integer
            Dim cCust As String = ""
            Dim lFirst As Boolean = True
            Me.Pdoc.Clear()

            Me.Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
            Me.Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
            Me.Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
            Me.Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
            Me.Pdoc.Style.FontName = "Times New Roman"

            For nRow = 0 To ((Me.DbGCust.Splits(0).Rows.Count) - 1)
                If Me.DbGCust.Item(nRow, 6).ToString.Trim.ToUpper = "TRUE" Then
                    cCust = Me.DbGCust.Item(nRow, 0).ToString.Trim
                    cCust = FillInSpace(cCust.ToString, 20)
                    Exit For
                End If
            Next

            MakeHeader(cCust.ToString)
            MakeFooter()
            Me.Pdoc.StartDoc()
            For nRow = 0 To ((Me.DbGCust.Splits(0).Rows.Count) - 1)
                If Me.DbGCust.Item(nRow, 6).ToString.Trim.ToUpper = "TRUE" Then
                    cCust = Me.DbGCust.Item(nRow, 0).ToString.Trim
                    cCust = FillInSpace(cCust.ToString, 20)
                    MakeHeader(cCust.ToString)
                    MakeFooter()
                    PrintStatements(cCust.ToString, lFirst)
                    lFirst = False
                End If
                Me.DbGCust.Bookmark = nRow
            Next

            Me.Pdoc.EndDoc()
            Dim prwNew As New PreviewNew(Me.Pdoc, "Print Customer Outstanding Invoice Statement To Invoice Date", True)
            prwNew.ShowDialog(Me)
            prwNew.Dispose()
            Me.Pdoc.Clear()
            Me.BtnSet(True)
        End If
    End Sub

    ''' <summary>
    ''' Inverts each row's tick rather than setting all of them. On a fresh list this ticks every
    ''' row, but with 2 of 5 rows ticked a click leaves only the other 3 ticked.
    ''' </summary>
    Private Sub BtnSelectAll_Click(sender As Object, e As EventArgs) Handles BtnSelectAll.Click
        If Me.DbGCust.Splits(0).Rows.Count > 0 Then
            Dim nRow As Integer
            For nRow = 0 To ((Me.DbGCust.Splits(0).Rows.Count) - 1)
                If Me.DbGCust.Item(nRow, 6).ToString.Trim.ToUpper = "TRUE" Then
                    Me.DbGCust.Item(nRow, 6) = False
                Else
                    Me.DbGCust.Item(nRow, 6) = True
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables every button and input together. The e-mail batch, preview and print
    ''' call it with False before building documents and with True afterwards, so the grid and the
    ''' settings cannot change in the middle of a run.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        Me.BtnEmail.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnLoad.Enabled = lSet
        Me.BtnPreview.Enabled = lSet
        Me.BtnPrint.Enabled = lSet
        Me.BtnSelectAll.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.ChkBadDebt.Enabled = lSet
        Me.TxtMessage.Enabled = lSet
        Me.C1NOver60.Enabled = lSet
        Me.DbGCust.Enabled = lSet
    End Sub
    ''' <summary>
    ''' Locks every cell whose column is not SELECTED when the event fires, so only the tick box can
    ''' be edited.
    ''' </summary>
    Private Sub DbGCust_FetchCellStyle(ByVal sender As Object, ByVal e As  _
           C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs) Handles  _
           DbGCust.FetchCellStyle
        If e.Column.Name.ToString.Trim.ToUpper <> "SELECTED" Then e.CellStyle.Locked = True
    End Sub
    ''' <summary>
    ''' For column index 5 the grid shows the 1-based row number in place of the bound value; e.Row
    ''' 0 displays "1".
    ''' </summary>
    Private Sub DbGCust_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGCust.FormatText
        If e.ColIndex = 5 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
    '****************************************************
    '* Print Invoice Copy Routine Begins Below          *
    '****************************************************
    Private Sub InvPageBreak()
        ' An empty table with BreakBefore set to Page adds nothing visible but forces the next
        ' rendered block onto a new page. PrintStatements inserts one before every statement
        ' except the first.
        Dim blockBreak As RenderTable
        blockBreak = New RenderTable(Me.Pdoc)
        blockBreak.BreakBefore = BreakEnum.Page
        Pdoc.RenderBlock(blockBreak)
    End Sub
    '****************************************************
    '* Load Statement Print data                              *
    '****************************************************
    Private Function PrintStatements(ByVal cCust As String, ByVal lFirst As Boolean) As Boolean
        ' Renders one customer's statement into the already started Pdoc and always returns True.
        ' With lFirst False it adds a page break first. It then resets the header and footer to
        ' this customer, so pages of this statement show this customer's address. A failed invoice
        ' query shows a message and still renders the statement with no invoice lines.
        Cursor.Current = Cursors.WaitCursor
        Dim dToDate As Date = If(Me.C1DToDate.ValueIsDbNull, Date.Now, CDate(Me.C1DToDate.Value))
        If cCust.ToString.Length > 0 AndAlso cCust.ToString.Length < 20 Then
            cCust = FillInSpace(cCust.ToString, 20)
        End If
        Dim cSqlString As String
        Dim cInvFields As String
        Dim oInvDataSet As New DataSet

        ' The ID is trimmed and then passed through FillInSpace with width 20 whatever form it
        ' arrived in, so the parameter matches the key form used by the other lookups.
        cCust = cCust.ToString.Trim
        cCust = FillInSpace(cCust.ToString, 20)
        cInvFields = "CUST_ID, INVOICE, BADDEBT, VOID, INVDATE, TOTAL, AMT_PAID, OUTSTAND, SUBTOT, PARTS, LABOUR, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, INTEREST, INVSTAT, UNITNO, PLATENO, DEBIT, CREDIT"
        cSqlString = "SELECT " & cInvFields.ToString & " FROM INVOICE WHERE STATUS = 'DUE '"
        cSqlString = cSqlString & " AND INVDATE <= '" & RetDBDateFormatTime(dToDate.Date) & "'"
        cSqlString = cSqlString & " AND CUST_ID = @CUSTID"
        cSqlString = cSqlString & " AND VOID = False AND INVSTAT = 'CLOSED'"
        If Not ChkBadDebt.Checked Then
            cSqlString = cSqlString & " AND BADDEBT = False"
        End If
        ' Invoices are listed oldest first, and the invoice number breaks ties between invoices on
        ' the same date.
        cSqlString = cSqlString.ToString & " ORDER BY INVDATE, INVOICE"

        Cursor.Current = Cursors.WaitCursor
        Try
            Dim DataAdpt As New VistaDBDataAdapter With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlString.ToString, TConn)
            }
            DataAdpt.SelectCommand.Parameters.AddWithValue("@CUSTID", cCust.ToString)
            DataAdpt.Fill(oInvDataSet, "INVOICE")
            DataAdpt.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Invoice Database Connection - SQL Error")
            ' There is no retry loop here. After the message the customer still gets a header,
            ' zero totals and the tax and payment lines.
            If Not oInvDataSet.Tables.Contains("INVOICE") Then oInvDataSet.Tables.Add("INVOICE")
        End Try
        If lFirst = False Then
            InvPageBreak()
        End If
        MakeHeader(cCust.ToString)
        MakeFooter()
        MakeBody(oInvDataSet)
        oInvDataSet.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Page numbering is set to 1 where this table starts, so in a multi-customer document each
    ''' customer's pages count from 1 in the footer's [PageNo].
    ''' </summary>
    Private Sub MakeBody(ByVal dsInv As System.Data.DataSet)

        Dim rDet As RenderTable
        rDet = New RenderTable(Me.Pdoc)
        rDet.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.Set, 1)
        rDet = FillStateDetail(rDet, dsInv)
        rDet.Style.GridLines.All = LineDef.Default
        rDet.Style.GridLines.Horz = LineDef.Default
        rDet.Style.GridLines.Vert = LineDef.Default
        Me.Pdoc.RenderBlock(rDet)
    End Sub
    ''' <summary>
    ''' Fills the statement table. Row 0 holds the column titles, then there is one row per invoice,
    ''' blank padding rows, a totals row, a tax summary, the to-date line and a payments line, with
    ''' the rest as spacer rows spanning all seven columns. It returns the same table object it was
    ''' given.
    ''' </summary>
    Private Function FillStateDetail(rDetail As RenderTable, ByVal dsInv As System.Data.DataSet) As RenderTable
        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 10.0!
        ' The row group made of row 0 is marked as a page header, so the column titles repeat on
        ' every page the table spans.
        rDetail.RowGroups(0, 1).Header = TableHeaderEnum.Page
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).Text = "INVOICE DATE"
        rDetail.Cells(0, 1).Text = "INVOICE #"
        rDetail.Cells(0, 2).Text = "UNIT # / PLATE #"
        rDetail.Cells(0, 3).Text = "TAX/LEVY"
        rDetail.Cells(0, 4).Text = "AMOUNT"
        rDetail.Cells(0, 5).Text = "TOTAL"
        rDetail.Cells(0, 6).Text = "OUTSTANDING"
        rDetail.Cols(0).Width = 1.1
        rDetail.Cols(1).Width = 1.0
        rDetail.Cols(2).Width = 1.3
        rDetail.Cols(3).Width = 1.1
        rDetail.Cols(4).Width = 1.1
        rDetail.Cols(5).Width = 1.1
        rDetail.Cols(6).Width = 1.1
        rDetail.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rDetail.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Rows(0).Style.FontBold = True
        Dim nLine As Integer = 1
        Dim nBalance As Double
        Dim xOutstand As Double
        Dim nAmtPaid As Double = 0.0

        Dim nTotUseTax As Double = 0.0
        Dim nTotPtaTax As Double = 0.0

        Dim nTotOth1Tax As Double = 0.0
        Dim nTotOth2Tax As Double = 0.0
        Dim nTotOth3Tax As Double = 0.0
        Dim nTotOth4Tax As Double = 0.0
        Dim nTotIntAmt As Double = 0.0

        Dim nTotBalance As Double = 0.0
        Dim nTotInvAmt As Double = 0.0
        Dim lHighLight As Boolean
        Dim nInv As Long
        Dim nBal As Integer
        Dim nA As Integer
        Dim cTaxes As String
        ' Each invoice's taxes and interest are added to running totals that are rounded to cents
        ' after every addition; these totals feed only the tax summary line.
        For nBal = 0 To dsInv.Tables("INVOICE").Rows.Count - 1
            lHighLight = False
            nInv = CLng(dsInv.Tables("INVOICE").Rows(nBal).Item("INVOICE"))
            nTotUseTax = nTotUseTax + dsInv.Tables("INVOICE").Rows(nBal).Item("GST")
            nTotUseTax = Math.Round(nTotUseTax, 2)
            nTotPtaTax = nTotPtaTax + dsInv.Tables("INVOICE").Rows(nBal).Item("PST")
            nTotPtaTax = Math.Round(nTotPtaTax, 2)
            nTotOth1Tax = nTotOth1Tax + dsInv.Tables("INVOICE").Rows(nBal).Item("OTHERTAX1")
            nTotOth1Tax = Math.Round(nTotOth1Tax, 2)
            nTotOth2Tax = nTotOth2Tax + dsInv.Tables("INVOICE").Rows(nBal).Item("OTHERTAX2")
            nTotOth2Tax = Math.Round(nTotOth2Tax, 2)
            nTotOth3Tax = nTotOth3Tax + dsInv.Tables("INVOICE").Rows(nBal).Item("OTHERTAX3")
            nTotOth3Tax = Math.Round(nTotOth3Tax, 2)
            nTotOth4Tax = nTotOth4Tax + dsInv.Tables("INVOICE").Rows(nBal).Item("OTHERTAX4")
            nTotOth4Tax = Math.Round(nTotOth4Tax, 2)
            nTotIntAmt = nTotIntAmt + dsInv.Tables("INVOICE").Rows(nBal).Item("INTEREST")
            nTotIntAmt = Math.Round(nTotIntAmt, 2)

            ' The TAX/LEVY cell sums GST, PST, the four other taxes and INTEREST for this invoice.
            ' For example, GST 5.00, PST 7.00, other taxes 0 and INTEREST 1.50 give $13.50. AMOUNT
            ' and TOTAL show SUBTOT and TOTAL as stored.
            nBalance = dsInv.Tables("INVOICE").Rows(nBal).Item("GST") +
                    dsInv.Tables("INVOICE").Rows(nBal).Item("PST") +
                    dsInv.Tables("INVOICE").Rows(nBal).Item("OTHERTAX1")

            nBalance = nBalance + (dsInv.Tables("INVOICE").Rows(nBal).Item("OTHERTAX2") +
                dsInv.Tables("INVOICE").Rows(nBal).Item("OTHERTAX3") +
                dsInv.Tables("INVOICE").Rows(nBal).Item("OTHERTAX4"))
            nBalance = nBalance + dsInv.Tables("INVOICE").Rows(nBal).Item("INTEREST")
            ' A null INVDATE leaves the date cell blank and never sets lHighLight.
            If Not IsDBNull(dsInv.Tables("INVOICE").Rows(nBal).Item("INVDATE")) Then
                rDetail.Cells(nLine, 0).Text = Format(dsInv.Tables("INVOICE").Rows(nBal).Item("INVDATE"), "MMM dd, yyyy")
                ' lHighLight is set when C1NOver60 is positive and the invoice date plus that many
                ' days is today or later. With 60 days, an invoice dated 30 days ago is flagged
                ' and one dated 90 days ago is not. Flagged rows get black text and all other rows
                ' a salmon background, which includes every row when C1NOver60 is zero.
                If Me.C1NOver60.Value > 0 Then
                    If DateAdd(DateInterval.Day, CDbl(Me.C1NOver60.Value), CDate(dsInv.Tables("INVOICE").Rows(nBal).Item("INVDATE")).Date) >= Date.Now.Date Then
                        lHighLight = True
                    End If
                End If
            End If
            rDetail.Cells(nLine, 1).Text = CStr(nInv)
            ' Unit number and plate number share one cell, separated by a fixed run of spaces.
            rDetail.Cells(nLine, 2).Text = dsInv.Tables("INVOICE").Rows(nBal).Item("UNITNO").ToString.Trim & "       " & dsInv.Tables("INVOICE").Rows(nBal).Item("PLATENO").ToString.Trim
            rDetail.Cells(nLine, 3).Text = Format(nBalance, "$###,###,##0.00")
            rDetail.Cells(nLine, 4).Text = Format(dsInv.Tables("INVOICE").Rows(nBal).Item("SUBTOT"), "$###,###,##0.00")
            rDetail.Cells(nLine, 5).Text = Format(dsInv.Tables("INVOICE").Rows(nBal).Item("TOTAL"), "$###,###,##0.00")
            ' OUTSTANDING is OUTSTAND plus DEBIT plus CREDIT. For example, 80 + 10 + 5 shows
            ' $95.00. This value, not TOTAL, is what feeds nTotBalance.
            xOutstand = dsInv.Tables("INVOICE").Rows(nBal).Item("OUTSTAND") +
                               dsInv.Tables("INVOICE").Rows(nBal).Item("DEBIT")
            xOutstand = xOutstand + dsInv.Tables("INVOICE").Rows(nBal).Item("CREDIT")
            rDetail.Cells(nLine, 6).Text = Format(xOutstand, "$###,###,##0.00")
            If lHighLight Then
                rDetail.Rows(nLine).Style.TextColor = Color.Black
            Else
                rDetail.Rows(nLine).Style.BackColor = Color.Salmon
            End If
            nTotInvAmt = nTotInvAmt + dsInv.Tables("INVOICE").Rows(nBal).Item("TOTAL")
            nTotBalance = nTotBalance + xOutstand
            ' AMT_PAID is summed only for the payments line near the bottom and is not shown per
            ' invoice.
            nAmtPaid = nAmtPaid + dsInv.Tables("INVOICE").Rows(nBal).Item("AMT_PAID")
            nLine = nLine + 1
        Next
        ' Pads the table to a fixed height. With 3 invoices nLine is 4, and the loop from 4 to 18
        ' adds 15 blank rows, so the totals row lands at row 19. With no invoices it also lands at
        ' 19. With 18 or more invoices no padding is added and the totals row follows the last
        ' invoice.
        nA = nLine
        If nA < 18 Then
            For nA = nA To 18
                rDetail.Cells(nLine, 1).Text = " "
                nLine = nLine + 1
            Next
        End If
        ' The label spans the first five columns, and the invoice total and outstanding total sit
        ' under TOTAL and OUTSTANDING.
        rDetail.Cells(nLine, 0).SpanCols = 5
        rDetail.Cells(nLine, 0).Text = "Statement Total:"
        rDetail.Cells(nLine, 5).Text = Format(nTotInvAmt, "$###,###,##0.00")
        rDetail.Cells(nLine, 6).Text = Format(nTotBalance, "$###,###,##0.00")
        rDetail.Rows(nLine).Style.TextColor = Color.Black
        rDetail.Rows(nLine).Style.FontBold = True
        nLine = nLine + 1
        rDetail.Cells(nLine, 0).SpanCols = 7
        rDetail.Cells(nLine, 1).Text = " "
        nLine = nLine + 1

        ' The GST part is always present, with its label from GetTaxText for the to-date (or today
        ' when the date is blank), even when the total is zero. The PST and other-tax parts are
        ' appended only when their totals are positive, with labels taken from the iPstText and
        ' iOtherTaxNText values.
        cTaxes = GetTaxText("GST", If(Me.C1DToDate.ValueIsDbNull, Date.Now, CDate(C1DToDate.Text)).Date).ToString.Trim & " Included: " & Format(nTotUseTax, "$###,###,##0.00")
        If nTotPtaTax > 0.0 Then
            cTaxes = cTaxes.ToString & "     " & iPstText.ToString.Trim & " Included: " & Format(nTotPtaTax, "$###,###,##0.00")
        End If

        If nTotOth1Tax > 0.0 Then
            cTaxes = cTaxes.ToString & "       " & iOtherTax1Text.ToString.Trim & " Included: " & Format(nTotOth1Tax, "$###,###,##0.00")
        End If
        If nTotOth2Tax > 0.0 Then
            cTaxes = cTaxes.ToString & "     " & iOtherTax2Text.ToString.Trim & " Included: " & Format(nTotOth2Tax, "$###,###,##0.00")
        End If
        If nTotOth3Tax > 0.0 Then
            cTaxes = cTaxes.ToString & "     " & iOtherTax3Text.ToString.Trim & " Included: " & Format(nTotOth3Tax, "$###,###,##0.00")
        End If
        If nTotOth4Tax > 0.0 Then
            cTaxes = cTaxes.ToString & "     " & iOtherTax4Text.ToString.Trim & " Included: " & Format(nTotOth4Tax, "$###,###,##0.00")
        End If


        rDetail.Cells(nLine, 0).SpanCols = 7
        rDetail.Cells(nLine, 0).Style.TextAlignHorz = AlignHorzEnum.Left
        rDetail.Cells(nLine, 0).Text = cTaxes.ToString
        rDetail.Rows(nLine).Style.TextColor = Color.Black
        rDetail.Rows(nLine).Style.FontBold = True
        rDetail.Rows(nLine).Style.FontSize = 10.0!

        ' The to-date line reads C1DToDate.Value directly and uses the same date format as
        ' FillStateInfo, so the heading and the footer of the table agree.
        nLine = nLine + 1
        rDetail.Cells(nLine, 0).SpanCols = 7
        rDetail.Rows(nLine).Style.FontBold = True
        rDetail.Cells(nLine, 0).Style.TextAlignHorz = AlignHorzEnum.Left
        rDetail.Cells(nLine, 0).Text = "STATEMENT - TRANSACTIONS TOTAL TO: " & Format(Me.C1DToDate.Value, "MMM dd, yyyy")

        nLine = nLine + 1
        rDetail.Cells(nLine, 0).SpanCols = 7
        rDetail.Cells(nLine, 0).Text = "  "

        nLine = nLine + 1
        rDetail.Cells(nLine, 0).SpanCols = 7
        rDetail.Cells(nLine, 0).Style.TextAlignHorz = AlignHorzEnum.Left

        rDetail.Cells(nLine, 0).Text = "Total Payments (Receipts) for the period: " & Format(nAmtPaid, "$###,###,##0.00")
        rDetail.Rows(nLine).Style.TextColor = Color.Black
        rDetail.Rows(nLine).Style.FontBold = True
        rDetail.Rows(nLine).Style.FontSize = 10.0!

        nLine = nLine + 1
        rDetail.Cells(nLine, 0).SpanCols = 7
        rDetail.Cells(nLine, 0).Text = "  "

        nLine = nLine + 1
        rDetail.Cells(nLine, 0).SpanCols = 7
        rDetail.Cells(nLine, 0).Text = "  "

        Return rDetail
    End Function
    ''' <summary>
    ''' Builds the page header and installs it as Pdoc.PageLayout.PageHeader at once, replacing the
    ''' previous one. Each call re-reads SYSVALUE and Logo.Bmp. The logo sits in column 0 spanning
    ''' four rows, the company name in row 0, the company details in row 1 spanning four rows, and
    ''' the customer sub-header in row 5 spanning three columns.
    ''' </summary>
    Private Sub MakeHeader(ByVal cCust As String)
        Dim blockTop As RenderTable
        blockTop = New RenderTable(Me.Pdoc)
        Me.Pdoc.PageLayout.PageHeader = blockTop
        blockTop.Style.Borders.Bottom = LineDef.Default
        blockTop.Style.Spacing.Bottom = ".5mm"
        blockTop.Cols(0).SizingMode = TableSizingModeEnum.Auto
        blockTop.Cols(2).SizingMode = TableSizingModeEnum.Auto
        blockTop.Cols(3).SizingMode = TableSizingModeEnum.Auto
        blockTop.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        blockTop.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' MeasureTrailingSpaces lets the space-only texts in column 2 take up width, so they
        ' reserve room on the right of the header.
        blockTop.Style.MeasureTrailingSpaces = True

        Dim cDataFileLoc As String = ReturnUserDataPath.ToString

        Dim imgLogo As RenderImage
        ' Image.FromFile keeps its file open until the image is disposed. Copying it into a new
        ' Bitmap inside Using releases Logo.Bmp at once, while the copy stays with the render
        ' object.
        Using fImg As Image = Image.FromFile(cDataFileLoc.ToString & "Logo.Bmp")
            imgLogo = New RenderImage With {.Image = New Bitmap(fImg)}
        End Using
        imgLogo.Height = "2.25cm"

        blockTop.RowGroups(0, 2).Header = TableHeaderEnum.Page
        blockTop.Cells(0, 0).RenderObject = imgLogo
        blockTop.Cells(0, 0).SpanRows = 4
        blockTop.Cells(0, 1).Text = iClientName.ToString.Trim
        blockTop.Cells(0, 1).Style.TextColor = Color.Red
        blockTop.Cells(0, 1).Style.FontSize = 18.0!
        blockTop.Cells(0, 1).Style.FontUnderline = True

        Dim cCompPhone As String = ""
        Dim cCompAddr As String = ""
        Dim cCompCity As String = ""
        Dim cCompWww As String = ""
        Dim lTrySQL As Boolean = True
        Dim oSet As New DataSet

        Dim cSql As String = "SELECT COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE FROM SYSVALUE"
        Dim nRows As Integer
        Dim rPar As RenderTable

        While lTrySQL
            Try
                Dim DataAdpt As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, TConn)
                }
                DataAdpt.Fill(oSet, "SYSVALUE")
                lTrySQL = False
                DataAdpt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, CType(MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, MsgBoxStyle), "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTrySQL = False
                    If Not oSet.Tables.Contains("SYSVALUE") Then oSet.Tables.Add("SYSVALUE")
                End If
            End Try
        End While
        ' If SYSVALUE has several rows, the last row wins. ADDR2 is appended only when non-blank.
        ' The city line comes from CityProv with an empty third argument and then the postal code.
        ' The fax is added only when present. E-mail and website are joined and trimmed, so a
        ' missing one leaves no stray spaces.
        For nRows = 0 To oSet.Tables("SYSVALUE").Rows.Count - 1
            cCompAddr = oSet.Tables("SYSVALUE").Rows(nRows).Item("ADDR1").ToString.Trim
            If oSet.Tables("SYSVALUE").Rows(nRows).Item("ADDR2").ToString.Trim.Length > 0 Then
                cCompAddr = cCompAddr & "   " & oSet.Tables("SYSVALUE").Rows(nRows).Item("ADDR2").ToString.Trim
            End If
            cCompCity = CityProv(oSet.Tables("SYSVALUE").Rows(nRows).Item("CITY").ToString,
                                         oSet.Tables("SYSVALUE").Rows(nRows).Item("PROVINCE").ToString, "").ToString.Trim

            cCompCity = cCompCity & " " & oSet.Tables("SYSVALUE").Rows(nRows).Item("POSTALCODE").ToString.Trim

            cCompPhone = "Telephone " & ReturnPhoneFormat(oSet.Tables("SYSVALUE").Rows(nRows).Item("PHONE").ToString).ToString.Trim
            If oSet.Tables("SYSVALUE").Rows(nRows).Item("FAX").ToString.Trim.Length > 0 Then
                cCompPhone = cCompPhone & "   FAX  " & ReturnPhoneFormat(oSet.Tables("SYSVALUE").Rows(nRows).Item("FAX").ToString).ToString.Trim
            End If
            cCompWww = ""
            If oSet.Tables("SYSVALUE").Rows(nRows).Item("EMAIL").ToString.Trim.Length > 0 Then
                cCompWww = cCompWww & oSet.Tables("SYSVALUE").Rows(nRows).Item("EMAIL").ToString.Trim
            End If

            If oSet.Tables("SYSVALUE").Rows(nRows).Item("WEBSITE").ToString.Trim.Length > 0 Then
                cCompWww = cCompWww & "  " & oSet.Tables("SYSVALUE").Rows(nRows).Item("WEBSITE").ToString.Trim
            End If
            cCompWww = cCompWww.ToString.Trim
        Next

        oSet.Dispose()

        ' The four company lines are joined with line breaks into one italic cell that spans four
        ' rows and is centred vertically beside the logo.
        blockTop.Cells(1, 1).Style.FontSize = 8.0!
        blockTop.Cells(1, 1).Text = cCompAddr.ToString.Trim & vbCrLf &
                                 cCompCity.ToString.Trim & vbCrLf &
                                 cCompPhone.ToString.Trim & vbCrLf &
                                 cCompWww.ToString.Trim
        blockTop.Cells(1, 1).SpanRows = 4
        blockTop.Cells(1, 1).Style.FontItalic = True
        blockTop.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center


        blockTop.Cells(1, 2).Text = "                   "
        blockTop.Cells(2, 2).Text = "                   "
        blockTop.Cells(3, 2).Text = "                   "
        blockTop.Cols(2).Style.FontBold = True
        blockTop.Cols(3).Style.FontBold = True
        blockTop.Cells(4, 2).Text = " "

        ' The sub-header is nested as the render object of row 5, inside the page header, so the
        ' customer block repeats on every page of that customer's statement.
        rPar = New RenderTable(Me.Pdoc)
        rPar = MakeSubHeader(rPar, cCust.ToString)
        blockTop.Cells(5, 0).SpanCols = 3
        blockTop.Cells(5, 0).RenderObject = rPar

    End Sub
    ''' <summary>
    ''' Row 0 is a grey, bordered, red title spanning both columns. Row 1 puts the customer's name
    ''' and address from FillCustInfo on the left and the statement-to date from FillStateInfo on
    ''' the right.
    ''' </summary>
    Private Function MakeSubHeader(rTop As RenderTable, ByVal cCust As String) As RenderTable
        rTop.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rTop.Rows(0).CellStyle.Padding.All = "1mm"
        rTop.RowGroups(0, 2).Header = TableHeaderEnum.Page
        rTop.Rows(0).Style.Borders.Top = LineDef.Default
        rTop.Rows(0).Style.Borders.Bottom = LineDef.Default
        rTop.Rows(0).Style.Borders.Right = LineDef.Default
        rTop.Rows(0).Style.Borders.Left = LineDef.Default
        rTop.Cells(0, 1).Style.Borders.Left = LineDef.Default
        rTop.Rows(0).Style.BackColor = Color.LightGray
        rTop.Cells(0, 0).SpanCols = 2
        rTop.Cells(0, 0).Text = "STATEMENT OF ACCOUNT"

        rTop.Rows(0).Style.FontBold = True
        rTop.Rows(0).Style.FontSize = 14.0!
        rTop.Rows(0).Style.TextColor = Color.Red

        Dim rCust As RenderTable
        rCust = New RenderTable(Me.Pdoc)
        rCust = FillCustInfo(rCust, cCust.ToString)

        Dim rInfo As RenderTable
        rInfo = New RenderTable(Me.Pdoc)
        rInfo = FillStateInfo(rInfo)

        rTop.Cells(1, 0).RenderObject = rCust
        rTop.Cells(1, 1).RenderObject = rInfo

        Return rTop
    End Function
    ''' <summary>
    ''' Replaces the page footer on each call. The left cell shows the tax registration number from
    ''' DBFOpen.ReturnSysValueString("GSTNO") only when iGstText is not blank. The middle cell holds
    ''' a thank-you line and the right cell the page counter.
    ''' </summary>
    Private Sub MakeFooter()

        Dim blockEnd As RenderTable
        blockEnd = New RenderTable(Me.Pdoc)
        Me.Pdoc.PageLayout.PageFooter = blockEnd
        If iGstText.ToString.Trim.Length > 0 Then
            blockEnd.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Left
            blockEnd.Cells(0, 0).Text = iGstText.ToString.Trim & " #: " & DBFOpen.ReturnSysValueString("GSTNO").ToString.Trim
            blockEnd.Cells(0, 0).Style.FontBold = True
            blockEnd.Cells(0, 0).Style.FontSize = 10.0!
        End If

        blockEnd.Cells(0, 1).Text = "Thank you for your business!"
        blockEnd.Cells(0, 1).Style.TextAlignHorz = AlignHorzEnum.Right
        blockEnd.Cells(0, 1).Style.FontBold = True
        blockEnd.Cells(0, 1).Style.FontItalic = True
        blockEnd.Cells(0, 1).Style.FontSize = 10.0!

        ' [PageNo] and [PageCount] are tags the print document fills in on each page; [PageNo]
        ' restarts wherever MakeBody resets the numbering.
        blockEnd.Cells(0, 2).Text = "Page: [PageNo] of [PageCount]"
        blockEnd.Cells(0, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        blockEnd.Cells(0, 2).Style.FontBold = True
        blockEnd.Cells(0, 2).Style.FontSize = 10.0!
    End Sub
    ''' <summary>
    ''' Collects up to six address lines in cArray(1) to cArray(6), each preset to a single space.
    ''' COMP2 and ADDR2 take a slot only when non-blank, and the CityProv line only when its trimmed
    ''' length is over 1. A failed query shows a message and leaves only blank rows.
    ''' </summary>
    Private Function FillCustInfo(rCust As RenderTable,
                                                ByVal cCust As String) As RenderTable
        Dim cArray(6) As String
        Dim cCPr As String

        Dim I As Integer
        For I = 1 To 6
            cArray(I) = " "
        Next
        cCust = FillInSpace(cCust.ToString, 20)
        Dim oDataSet As New DataSet
        Dim cSqlString As String
        Dim cFields As String
        cFields = "CUST_ID, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE"
        cSqlString = "SELECT " & cFields.ToString & " FROM CUSTOMER WHERE CUST_ID = @CUSTID"
        Dim nCust As Integer
        Dim r As Integer

        Try
            Dim DataAdpt As New VistaDBDataAdapter With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlString.ToString, TConn)
            }
            DataAdpt.SelectCommand.Parameters.AddWithValue("@CUSTID", cCust.ToString)
            DataAdpt.Fill(oDataSet, "CUSTOMER")
            DataAdpt.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Customer Database Connection - SQL Error")
            If Not oDataSet.Tables.Contains("CUSTOMER") Then oDataSet.Tables.Add("CUSTOMER")
        End Try

        For nCust = 0 To (oDataSet.Tables("CUSTOMER").Rows.Count) - 1
            I = 1
            cArray(I) = oDataSet.Tables("CUSTOMER").Rows(nCust).Item("COMPANY").ToString.Trim
            I = I + 1
            If oDataSet.Tables("CUSTOMER").Rows(nCust).Item("COMP2").ToString.Trim.Length > 0 Then
                cArray(I) = oDataSet.Tables("CUSTOMER").Rows(nCust).Item("COMP2").ToString.Trim
                I = I + 1
            End If
            cArray(I) = oDataSet.Tables("CUSTOMER").Rows(nCust).Item("ADDR1").ToString.Trim
            I = I + 1
            If oDataSet.Tables("CUSTOMER").Rows(nCust).Item("ADDR2").ToString.Trim.Length > 0 Then
                cArray(I) = oDataSet.Tables("CUSTOMER").Rows(nCust).Item("ADDR2").ToString.Trim
                I = I + 1
            End If
            cCPr = CityProv(oDataSet.Tables("CUSTOMER").Rows(nCust).Item("CITY").ToString,
                                         oDataSet.Tables("CUSTOMER").Rows(nCust).Item("PROVINCE").ToString,
                                            oDataSet.Tables("CUSTOMER").Rows(nCust).Item("POSTALCODE").ToString)
            If cCPr.ToString.Trim.Length > 1 Then
                cArray(I) = cCPr.ToString
            End If
        Next

        oDataSet.Dispose()
        ' Row 0 is a blank spacer. The non-blank entries are then written to consecutive rows from
        ' row 1, followed by one more blank row. For example, with no COMP2 and no ADDR2, the
        ' company goes to row 1, ADDR1 to row 2, the city line to row 3, and row 4 is blank.
        rCust.Cells(0, 0).Text = " "
        r = 1

        For I = 1 To 6
            If cArray(I).ToString.Trim.Length > 0 Then
                rCust.Cells(r, 0).Text = cArray(I).ToString.Trim
                r = r + 1
            End If
        Next
        rCust.Cells(r, 0).Text = " "

        rCust.Style.FontBold = True
        Return rCust

    End Function
    ''' <summary>
    ''' Lays out two bold columns, right-aligned labels beside left-aligned values. Row 0 is a
    ''' spacer and row 1 shows "Statement To:" with the to-date in the same format as the date line
    ''' at the bottom of the detail table.
    ''' </summary>
    Private Function FillStateInfo(vInfo As RenderTable) As RenderTable
        vInfo.Cols(0).SizingMode = TableSizingModeEnum.Auto
        vInfo.Cols(0).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(1).CellStyle.Padding.Left = "2mm"
        vInfo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Left

        vInfo.Cols(0).Style.FontBold = True
        vInfo.Cols(1).Style.FontBold = True


        vInfo.Cells(0, 0).Text = " "
        vInfo.Cells(1, 0).Text = "Statement To: "
        vInfo.Cells(1, 1).Text = Format(Me.C1DToDate.Value, "MMM dd, yyyy")
        vInfo.Rows(1).Style.FontSize = 10.0!

        Dim I As Integer
        I = 2
        If I <= 6 Then
            For I = I To 6
            Next
        End If
        vInfo.Style.FontBold = True
        vInfo.Style.FontSize = 10.0!

        Return vInfo
    End Function

End Class
