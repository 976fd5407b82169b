' Builds one shared print document, Pdoc, holding one or more invoices, each printed as a
' customer, office and/or accounting copy. PrHead picks the invoices from cStat ("ONE", "MULTI",
' "ALL" or "STATEMENT"). For each copy it sets cWhich and nFormat2Lines, then calls
' MakeHeaderOptions, MakeFooter, PrintInvoiceBody and PrInvNotes. The Preview, Print and E-Mail
' buttons each rebuild Pdoc through PrHead and then show it, print it, or export it to PDF for the
' EMail form. Form load positions SysVar.TInvoiceTable and reads SYSVALUE defaults into the
' checkboxes and fields that PrHead later reads. Option Compare Text makes every string "=" here
' case-insensitive, so cStat, InvStat and license comparisons match regardless of case.
Option Compare Text

Imports C1.C1Preview

Partial Public Class PrInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Pdoc for the current cStat, writing copies in the fixed order customer, office,
    ''' accounting. A page break comes before any copy that is not the first written, so each copy
    ''' starts on its own page. StartDoc is called once, before the first copy, and EndDoc once
    ''' after the last. In MULTI, ALL and STATEMENT, EndDoc is skipped when no listed invoice was
    ''' found, because StartDoc never ran.
    ''' </summary>
    Private Sub PrHead()
        Dim nInvCnt As Long = 0
        Dim nDocsCount As Long = 0
        ' Captured once and used for every invoice in the run. Notes print for an invoice only
        ' when this is True and an INVNOTE row exists for it.
        Dim lNotesFlag As Boolean = ChkPrintNotes.Checked

        ' Clearing first lets each button call PrHead again without content from an earlier run
        ' piling up in the same document.
        Pdoc.Clear()
        Pdoc.AllowNonReflowableDocs = True

        ' The PAID watermark is used only for a single invoice. It needs the current TInvoiceTable
        ' row (positioned in Load) to have Outstand equal to 0 and a trimmed InvStat of CLOSED. It
        ' is carried by a new PageLayout that replaces Pdoc's current one.
        If cStat = "ONE" AndAlso DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Outstand") = 0 And DBFOpen.GetStrData(SysVar.TInvoiceTable, "InvStat").ToString.Trim = "CLOSED" Then
            Dim pgl As New PageLayout
            Dim rtPaid As New RenderText("PAID", New Font("STENCIL", 36, FontStyle.Regular), Color.Gray, AlignHorzEnum.Center)
            rtPaid.Y = New Unit(5, UnitTypeEnum.Pixel)
            pgl.Watermark = rtPaid
            Pdoc.PageLayout = pgl
        End If
        ' Margins are set after any PageLayout replacement above, so they land on the layout that
        ' is actually in use.
        Pdoc.PageLayout.PageSettings.LeftMargin = New Unit(".3in")
        Pdoc.PageLayout.PageSettings.RightMargin = New Unit(".3in")
        Pdoc.PageLayout.PageSettings.TopMargin = New Unit(".3in")
        Pdoc.PageLayout.PageSettings.BottomMargin = New Unit(".35in")
        ' nFormat2Lines is shared with the header and body builders, so it is set back to 0 before
        ' each copy and every copy starts from the same value.
        nFormat2Lines = 0

        Pdoc.Style.FontName = "Times New Roman"
        If lColor Then
            Pdoc.Style.TextColor = Color.Blue
        Else
            Pdoc.Style.TextColor = Color.Black
        End If
        ' Customer is tested last, so it wins. With all three boxes checked, cWhich ends as
        ' CUSTOMER, which is the first copy printed below, so the header and footer built before
        ' StartDoc suit that copy.
        If ChkAccounting.Checked = True Then cWhich = "ACCOUNTING"
        If ChkOffice.Checked = True Then cWhich = "OFFICE"
        If ChkCustomer.Checked = True Then cWhich = "CUSTOMER"
        lNotes = False
        ' For ONE, the invoice is nInvoice and the current TInvoiceTable row. If no copy box is
        ' checked, the document is started and ended with no body added.
        If cStat = "ONE" Then
            nFormat2Lines = 0
            MakeHeaderOptions()
            MakeFooter(cWhich.ToString)
            Pdoc.StartDoc()

            ' lNotes ends True only when an INVNOTE row exists for nInvoice and the notes box was
            ' checked when PrHead started.
            If DBFOpen.CheckIfRecordExistsInt64("INVNOTE", "INVOICE", nInvoice) Then
                lNotes = True
                If lNotesFlag = False Then
                    lNotes = False
                End If

            End If
            ' nDocsCount records whether a copy has already been written to the document. The
            ' Office and Accounting blocks call InvPageBreak only when it is above 0.
            nDocsCount = 0
            If ChkCustomer.Checked Then
                cWhich = "CUSTOMER"
                nFormat2Lines = 0
                MakeHeaderOptions()
                MakeFooter(cWhich.ToString)
                PrintInvoiceBody()
                If lNotes Then
                    PrInvNotes()
                End If
                nDocsCount = 1
            End If

            If ChkOffice.Checked Then
                nFormat2Lines = 0
                cWhich = "OFFICE"
                MakeHeaderOptions()
                MakeFooter(cWhich.ToString)
                If nDocsCount > 0 Then
                    InvPageBreak()
                End If
                PrintInvoiceBody()
                If lNotes Then
                    PrInvNotes()
                End If
                nDocsCount = 2
            End If

            If ChkAccounting.Checked Then
                nFormat2Lines = 0
                cWhich = "ACCOUNTING"
                MakeHeaderOptions()
                MakeFooter(cWhich.ToString)
                If nDocsCount > 0 Then
                    InvPageBreak()
                End If
                PrintInvoiceBody()
                If lNotes Then
                    PrInvNotes()
                End If
            End If

            Pdoc.EndDoc()
        End If

        ' cMulti is a semicolon-separated list of invoice numbers, read one entry at a time from
        ' the working copy cTmpMulti.
        If cStat = "MULTI" Then
            Dim nptr As Integer
            Dim lFirst As Boolean = True
            Dim lEnd As Boolean = True
            Dim cTmpMulti As String
            Dim cMultiInvoice As String
            cTmpMulti = cMulti.ToString
            nInvCnt = 0
            nDocsCount = 0
            ' Example: "101;102;" yields 101 (rest "102;"), then 102 (rest ""). InStr then returns
            ' 0, the empty rest ends the loop, and the length check below skips it. A list with no
            ' trailing semicolon ends the loop on its last number instead.
            While lEnd
                nptr = InStr(cTmpMulti.ToString, ";")
                If nptr > 0 Then
                    cMultiInvoice = Mid(cTmpMulti.ToString, 1, nptr - 1)
                    cTmpMulti = Mid(cTmpMulti.ToString, nptr + 1)
                Else
                    cMultiInvoice = cTmpMulti.ToString.Trim
                    lEnd = False
                End If
                If cMultiInvoice.ToString.Trim.Length > 0 Then
                    ' Val skips blanks and reads the leading number of the entry; an entry with no
                    ' leading digits gives 0.
                    nInvoice = CInt(Val(cMultiInvoice.ToString))
                    lNotes = False
                    ' Numbers with no matching invoice row are skipped entirely: no page break, no
                    ' StartDoc and no copies.
                    If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) Then
                        ' Picks the first copy type that will print, with the same priority as the
                        ' copy blocks below. This lets the header and footer built before the page
                        ' break or StartDoc fit the coming copy.
                        If ChkCustomer.Checked Then
                            cWhich = "CUSTOMER"
                        ElseIf ChkOffice.Checked Then
                            cWhich = "OFFICE"
                        Else
                            cWhich = "ACCOUNTING"
                        End If
                        nFormat2Lines = 0
                        ' Between invoices, nDocsCount still holds the value left by the previous
                        ' invoice's last copy. A page break separates two invoices only when the
                        ' earlier one printed at least one copy.
                        If nDocsCount > 0 And lFirst = False Then
                            MakeHeaderOptions()
                            MakeFooter(cWhich.ToString)
                            InvPageBreak()
                        End If
                        ' StartDoc runs only for the first invoice found; every later invoice is
                        ' appended to the same document.
                        If lFirst Then
                            lFirst = False
                            MakeHeaderOptions()
                            MakeFooter(cWhich.ToString)
                            Pdoc.StartDoc()
                        End If
                        If DBFOpen.CheckIfRecordExistsInt64("INVNOTE", "INVOICE", nInvoice) Then
                            lNotes = True
                            If lNotesFlag = False Then
                                lNotes = False
                            End If
                        End If
                        nInvCnt = nInvCnt + 1
                        ' Reset for each invoice, so this invoice's customer copy does not add a
                        ' second break after the invoice break above.
                        nDocsCount = 0
                        If ChkCustomer.Checked Then
                            nFormat2Lines = 0
                            cWhich = "CUSTOMER"
                            MakeHeaderOptions()
                            MakeFooter(cWhich.ToString)
                            If nDocsCount > 0 Then
                                InvPageBreak()
                            End If
                            PrintInvoiceBody()
                            If lNotes Then
                                PrInvNotes()
                            End If
                            nDocsCount = 1
                        End If

                        If ChkOffice.Checked Then
                            nFormat2Lines = 0
                            cWhich = "OFFICE"
                            MakeHeaderOptions()
                            MakeFooter(cWhich.ToString)
                            If nDocsCount > 0 Then
                                InvPageBreak()
                            End If
                            PrintInvoiceBody()
                            If lNotes Then
                                PrInvNotes()
                            End If
                            nDocsCount = 2
                        End If

                        If ChkAccounting.Checked Then
                            nFormat2Lines = 0
                            cWhich = "ACCOUNTING"
                            MakeHeaderOptions()
                            MakeFooter(cWhich.ToString)
                            If nDocsCount > 0 Then
                                InvPageBreak()
                            End If
                            PrintInvoiceBody()
                            If lNotes Then
                                PrInvNotes()
                            End If
                            nDocsCount = 3
                        End If
                    End If
                End If
            End While
            ' EndDoc is called only when StartDoc ran, that is, when at least one listed invoice
            ' was found in TInvoiceTable.
            If lFirst = False Then Pdoc.EndDoc()
        End If

        ' ALL walks every row of the dvInv view in view order, with the same per-invoice steps as
        ' MULTI.
        If cStat = "ALL" Then
            Dim nptr As Integer
            Dim lFirst As Boolean = True
            nInvCnt = 0
            nDocsCount = 0
            For nptr = 0 To dvInv.Count - 1
                ' The view's INVOICE column is converted with CInt and looked up in TInvoiceTable;
                ' view rows not found there add nothing to the document.
                nInvoice = CInt(dvInv(nptr).Item("INVOICE"))
                lNotes = False
                If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) Then
                    If ChkCustomer.Checked Then
                        cWhich = "CUSTOMER"
                    ElseIf ChkOffice.Checked Then
                        cWhich = "OFFICE"
                    Else
                        cWhich = "ACCOUNTING"
                    End If
                    nFormat2Lines = 0
                    If nDocsCount > 0 And lFirst = False Then
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        InvPageBreak()
                    End If
                    If lFirst Then
                        lFirst = False
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        Pdoc.StartDoc()
                    End If
                    If DBFOpen.CheckIfRecordExistsInt64("INVNOTE", "INVOICE", nInvoice) Then
                        lNotes = True
                        If lNotesFlag = False Then
                            lNotes = False
                        End If
                    End If
                    nInvCnt = nInvCnt + 1
                    nDocsCount = 0
                    If ChkCustomer.Checked Then
                        nFormat2Lines = 0
                        cWhich = "CUSTOMER"
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        If nDocsCount > 0 Then
                            InvPageBreak()
                        End If
                        PrintInvoiceBody()
                        If lNotes Then
                            PrInvNotes()
                        End If
                        nDocsCount = 1
                    End If

                    If ChkOffice.Checked Then
                        nFormat2Lines = 0
                        cWhich = "OFFICE"
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        If nDocsCount > 0 Then
                            InvPageBreak()
                        End If
                        PrintInvoiceBody()
                        If lNotes Then
                            PrInvNotes()
                        End If
                        nDocsCount = 2
                    End If

                    If ChkAccounting.Checked Then
                        nFormat2Lines = 0
                        cWhich = "ACCOUNTING"
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        If nDocsCount > 0 Then
                            InvPageBreak()
                        End If
                        PrintInvoiceBody()
                        If lNotes Then
                            PrInvNotes()
                        End If
                        nDocsCount = 3
                    End If
                End If
            Next

            If lFirst = False Then Pdoc.EndDoc()
        End If
        ' STATEMENT repeats the ALL walk over dvInv but first forces ChkOutstanding on, so every
        ' copy is built with that box checked. Load has already cleared Office and Accounting for
        ' this mode.
        If cStat = "STATEMENT" Then
            Dim nptr As Integer
            Dim lFirst As Boolean = True
            ChkOutstanding.Checked = True
            nInvCnt = 0
            nDocsCount = 0
            For nptr = 0 To dvInv.Count - 1
                nInvoice = CInt(dvInv(nptr).Item("INVOICE"))
                lNotes = False
                If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) Then
                    If ChkCustomer.Checked Then
                        cWhich = "CUSTOMER"
                    ElseIf ChkOffice.Checked Then
                        cWhich = "OFFICE"
                    Else
                        cWhich = "ACCOUNTING"
                    End If
                    nFormat2Lines = 0
                    If nDocsCount > 0 And lFirst = False Then
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        InvPageBreak()
                    End If
                    If lFirst Then
                        lFirst = False
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        Pdoc.StartDoc()
                    End If

                    If DBFOpen.CheckIfRecordExistsInt64("INVNOTE", "INVOICE", nInvoice) Then
                        lNotes = True
                        If lNotesFlag = False Then
                            lNotes = False
                        End If
                    End If
                    nInvCnt = nInvCnt + 1
                    nDocsCount = 0
                    If ChkCustomer.Checked Then
                        nFormat2Lines = 0
                        cWhich = "CUSTOMER"
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        If nDocsCount > 0 Then
                            InvPageBreak()

                        End If
                        PrintInvoiceBody()
                        If lNotes Then
                            PrInvNotes()
                        End If
                        nDocsCount = 1
                    End If

                    If ChkOffice.Checked Then
                        nFormat2Lines = 0
                        cWhich = "OFFICE"
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        If nDocsCount > 0 Then
                            InvPageBreak()

                        End If
                        PrintInvoiceBody()
                        If lNotes Then
                            PrInvNotes()
                        End If
                        nDocsCount = 2
                    End If

                    If ChkAccounting.Checked Then
                        nFormat2Lines = 0
                        cWhich = "ACCOUNTING"
                        MakeHeaderOptions()
                        MakeFooter(cWhich.ToString)
                        If nDocsCount > 0 Then
                            InvPageBreak()

                        End If
                        PrintInvoiceBody()
                        If lNotes Then
                            PrInvNotes()
                        End If
                        nDocsCount = 3
                    End If
                End If
            Next

            If lFirst = False Then Pdoc.EndDoc()
        End If

    End Sub

    ''' <summary>
    ''' Reads print defaults from SYSVALUE into the copy checkboxes and form fields. The checkboxes
    ''' and text fields are reset first, so a False or missing value leaves them off or empty.
    ''' ChkCustomer and ChkPrintNotes are not changed here, and lHoriZontal defaults to True.
    ''' </summary>
    Private Sub LoadSysInvDefaults()
        Dim lCheckSql As Boolean = True
        Dim nptr As Integer
        Dim DsTable As New DataSet
        Dim cDataSql As String
        lHoriZontal = True
        ChkAccounting.Checked = False
        ChkOffice.Checked = False
        ChkOutstanding.Checked = False
        ChkWorkRequested.Checked = False
        cInvTerms = ""
        cPifNum = ""
        cLegalInv = ""
        cInvTextBold = ""
        cDataSql = "SELECT INVOICEHORIZONTAL, WOREQ_INVOICE, ARCOPY, OFFCOPY, CHKBALANCE, INVFORMAT, TERMS, PIF_NO, LEGALINV, INVTEXTBOLD, PRCUSTIDONINVOICE FROM SYSVALUE"
        ' The query is retried until Fill succeeds or the user cancels, and every failure shows its
        ' message first. On Cancel the form loads with the defaults set above.
        Do While lCheckSql
            Try
                Dim SysDralevoAdpt As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cDataSql.ToString, SysVar.TConn)
                }
                SysDralevoAdpt.Fill(DsTable, "SYSVALUE")
                lCheckSql = False
                SysDralevoAdpt.Dispose()
            Catch myerror As Exception
                If MsgBox(myerror.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lCheckSql = False
                    If Not DsTable.Tables.Contains("SYSVALUE") Then DsTable.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop
        ' Each row overwrites the previous one, so with several rows the last one wins. With no
        ' rows, including after Cancel, the resets above stay in force, and cInvFormat and
        ' lPrCustIdOnInvoice keep whatever values they already held.
        For nptr = 0 To DsTable.Tables("SYSVALUE").Rows.Count - 1
            lHoriZontal = DsTable.Tables("SYSVALUE").Rows(nptr).Item("INVOICEHORIZONTAL")
            If DsTable.Tables("SYSVALUE").Rows(nptr).Item("WOREQ_INVOICE") = True Then ChkWorkRequested.Checked = True
            If DsTable.Tables("SYSVALUE").Rows(nptr).Item("ARCOPY") = True Then ChkAccounting.Checked = True
            If DsTable.Tables("SYSVALUE").Rows(nptr).Item("OFFCOPY") = True Then ChkOffice.Checked = True
            If DsTable.Tables("SYSVALUE").Rows(nptr).Item("CHKBALANCE") = True Then ChkOutstanding.Checked = True
            ' An empty or blank INVFORMAT falls back to FORMAT 1.
            cInvFormat = DsTable.Tables("SYSVALUE").Rows(nptr).Item("INVFORMAT").ToString.Trim
            If cInvFormat.ToString.Trim.Length = 0 Then
                cInvFormat = "FORMAT 1"
            End If
            cInvTerms = DsTable.Tables("SYSVALUE").Rows(nptr).Item("TERMS").ToString.Trim
            cPifNum = DsTable.Tables("SYSVALUE").Rows(nptr).Item("PIF_NO").ToString.Trim
            cLegalInv = DsTable.Tables("SYSVALUE").Rows(nptr).Item("LEGALINV").ToString.Trim
            cInvTextBold = DsTable.Tables("SYSVALUE").Rows(nptr).Item("INVTEXTBOLD").ToString.Trim
            lPrCustIdOnInvoice = DsTable.Tables("SYSVALUE").Rows(nptr).Item("PRCUSTIDONINVOICE")
        Next
        DsTable.Dispose()
        DsTable = Nothing
    End Sub


    ''' <summary>
    ''' Disposes the view when one was set and always disposes the print document. The shared fields
    ''' are then set to their type defaults: 0, False or Nothing.
    ''' </summary>
    Private Sub PrInvoice_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If dvInv IsNot Nothing Then
            dvInv.Dispose()
        End If
        Pdoc.Dispose()
        nInvoice = Nothing
        lNotes = Nothing
        cStat = Nothing
        cWhich = Nothing
        cMulti = Nothing
        lColor = Nothing
        cInvFormat = Nothing
        nFormat2Lines = Nothing
        lHoriZontal = Nothing
        lDieselPro = Nothing
        nServiceAmt = Nothing
        nTravelTime = Nothing
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Makes Enter act as Tab, moving focus to the next control; suppressing the key press keeps
    ''' Enter from reaching the focused control. Form-level KeyDown sees keys typed in child
    ''' controls only when the form's KeyPreview is on.
    ''' </summary>
    Private Sub PrInvoice_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs before any button is used. It sets lDieselPro from a fixed license code, loads the
    ''' color and logo settings, positions TInvoiceTable and reads the SYSVALUE defaults. Any
    ''' exception in these steps is shown with its full text, and the form still opens.
    ''' </summary>
    Private Sub PrInvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lDieselPro = False
        ' lDieselPro becomes True only when the trimmed, upper-cased license code equals this
        ' fixed value.
        If SysVar.iLicCode.ToString.Trim.ToUpper = "W469FT65HK761252" Then
            lDieselPro = True

        End If
        nServiceAmt = 0
        nTravelTime = 0
        Try

            lColor = False
            lColor = SysFunc.ColorSet()
            SysFunc.LoadSysLogoFile()
            ToolTip.SetToolTip(ChkCustomer, "Print Customer Copy")
            ToolTip.SetToolTip(ChkAccounting, "Print Invoice copy for Accounting.")
            ToolTip.SetToolTip(ChkOffice, "Print Copy of Invoice for Office use")
            ToolTip.SetToolTip(ChkOutstanding, "Print Outstanding Balance of all Invoices for Customer")
            ToolTip.SetToolTip(ChkMech, "Print Work Done by - Technicians name on Invoice")
            ToolTip.SetToolTip(ChkPrintNotes, "Check to Print Invoice Notes")
            ToolTip.SetToolTip(ChkWorkRequested, "Check to Print Work Requested from Work Order.")
            ToolTip.SetToolTip(BtnPrint, "Print Invoice directly to Printer")
            ToolTip.SetToolTip(BtnEMail, "E-Mail Invoice in PDF Format")
            ToolTip.SetToolTip(BtnPreview, "Preview Invoice")
            ToolTip.SetToolTip(BtnExit, "Close and Exit Print Invoice Screen")
            ' For ONE, the table is moved to nInvoice so that PrHead's PAID check and the e-mail
            ' customer lookup read that invoice. The e-mail button is made visible only in this
            ' mode.
            If cStat = "ONE" Then
                Text = "Print Invoice"
                BtnEMail.Visible = True
                SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False)
            Else
                SysVar.TInvoiceTable.First()
            End If
            LoadSysInvDefaults()
            ' For this one fixed license code, notes printing is switched off. The comparison
            ' ignores case under Option Compare Text even without ToUpper.
            If SysVar.iLicCode.ToString.Trim = "H432DG65DG761266" Then
                ChkPrintNotes.Checked = False
            End If
            Cursor.Current = Cursors.Default
            ' STATEMENT prints straight away. Office and Accounting are cleared so at most the
            ' customer copy is produced, and e-mail is disabled.
            If cStat = "STATEMENT" Then
                ChkOffice.Checked = False
                ChkAccounting.Checked = False
                BtnEMail.Enabled = False
                BtnPrint_Click(sender, e)
            End If

        Catch myerror As Exception
            MsgBox("Error in creating Invoice:" & myerror.ToString, MsgBoxStyle.Critical, "Print Invoice")
        End Try
        ' Placed outside the Try, so spell checking on the notes box is turned on even when
        ' loading failed.
        C1SpellCheck.SetActiveSpellChecking(TxtNotes, True)
    End Sub
    ''' <summary>
    ''' Enables or disables all four buttons together while a document is being built or shown.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        BtnEMail.Enabled = lSet
        BtnPrint.Enabled = lSet
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds the document and shows it modally; the buttons stay disabled until the preview window
    ''' closes.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        PrHead()
        Dim PrWin As New PreviewNew(Pdoc, "Print Invoice", False)
        PrWin.ShowDialog(Me)
        PrWin.Dispose()
        GC.Collect()
        BtnSet(True)
        Focus()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same build as Preview, but the window is created with True as its third argument, shown
    ''' modelessly, and Pdoc is cleared afterward. Buttons are switched one by one because the
    ''' e-mail button is only re-enabled in ONE mode, the only mode where Load shows it.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Pdoc.Clear()
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        If cStat = "ONE" Then
            BtnEMail.Enabled = False
        End If
        Cursor.Current = Cursors.WaitCursor
        PrHead()
        Dim PrWin As New PreviewNew(Pdoc, "Print Invoice", True)
        PrWin.Show(Me)
        PrWin.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Focus()
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        If cStat = "ONE" Then
            BtnEMail.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' After a Yes, builds the document and exports it to PDF in the user data folder. It then
    ''' fetches up to three e-mail addresses for the invoice's customer and opens the EMail form
    ''' with them, the file name, a subject and a body.
    ''' </summary>
    Private Sub BtnEMail_Click(sender As Object, e As EventArgs) Handles BtnEMail.Click
        If MsgBox("E-Mail Invoice in PDF format?", MsgBoxStyle.YesNo, "E-Mail Invoice") = MsgBoxResult.Yes Then
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            BtnEMail.Enabled = False
            Pdoc.Clear()

            Dim FrmFrm As New FrmStatus
            FrmFrm.Show("Creating PDF File.... Please wait.....")
            PrHead()
            Cursor.Current = Cursors.WaitCursor
            Dim nCnt As Integer
            ' Finds a PDF name not in use: INVOICE.PDF first, then INVOICE1.PDF through
            ' INVOICE98.PDF. If all of those are in use, the loop ends with the name INVOICE99.
            ' Str puts a leading space before positive numbers, hence the Trim.
            Dim cFileName As String = "INVOICE"
            For nCnt = 1 To 99
                If SysFunc.CheckIfFileInUse(cFileName.ToString.Trim & ".PDF") = False Then Exit For
                cFileName = "INVOICE" & Str(nCnt).ToString.Trim
            Next
            cFileName = cFileName.ToString.Trim & ".PDF"
            ' The export goes to the user data folder plus the file name, and its creation time is
            ' then set to now. Only the bare file name is passed on to the EMail form.
            Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & cFileName.ToString, True)
            IO.File.SetCreationTime(SysFunc.ReturnUserDataPath & cFileName.ToString, Now())
            FrmFrm.Dispose()
            Cursor.Current = Cursors.Default
            Dim cEmail1 As String = ""
            Dim cEmail2 As String = ""
            Dim cEmail3 As String = ""
            Dim cCustId As String
            ' Addresses are looked up only when the current invoice row has a Cust_Id; otherwise
            ' all three stay empty.
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim.Length > 0 Then
                cCustId = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim.ToUpper
                ' The upper-cased ID goes through SysFunc.FillInSpace with width 20 before being
                ' bound to @CUSTID.
                cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
                Dim nptr As Integer
                Dim ds As New DataSet
                Dim cFldList As String
                Dim cSelectSql As String
                cFldList = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
                cSelectSql = "SELECT " & cFldList.ToString & " FROM CUSTOMER WHERE CUST_ID = @CUSTID"
                Try
                    Dim SysCustAdpt As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelectSql.ToString, SysVar.TConn)
                }
                    SysCustAdpt.SelectCommand.Parameters.AddWithValue("@CUSTID", cCustId.ToString)
                    SysCustAdpt.Fill(ds, "CUSTOMER")
                    SysCustAdpt.Dispose()
                Catch myerror As Exception
                    MsgBox(myerror.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                    If Not ds.Tables.Contains("CUSTOMER") Then ds.Tables.Add("CUSTOMER")
                End Try
                ' A failed query leaves an empty CUSTOMER table, so the addresses stay empty and
                ' the e-mail form still opens. If several rows match, the last row's addresses are
                ' used.
                For nptr = 0 To ds.Tables("CUSTOMER").Rows.Count - 1
                    cEmail1 = ds.Tables("CUSTOMER").Rows(nptr).Item("EMAIL").ToString.Trim
                    cEmail2 = ds.Tables("CUSTOMER").Rows(nptr).Item("EMAIL2").ToString.Trim
                    cEmail3 = ds.Tables("CUSTOMER").Rows(nptr).Item("EMAIL3").ToString.Trim
                Next
                ds.Dispose()
                ds = Nothing
            End If
            Dim cBody As String = "INVOICE Attached in PDF format"
            Dim cSubject As String
            ' For a multi-invoice list, the subject names the invoice numbers and the body keeps
            ' its default text. For a single invoice, the body names the invoice and any unit
            ' number, and the subject carries the fixed text.
            If cMulti.ToString.Trim.Length > 0 Then
                cSubject = "Re: Invoice Number(s) Attached: " & cMulti.ToString.Trim
            Else
                cBody = "Re: Invoice Number: " & Str(nInvoice).ToString.Trim
                If DBFOpen.GetStrData(SysVar.TInvoiceTable, "UnitNo").ToString.Trim.Length > 0 Then
                    cBody = cBody & " Unit #: " & DBFOpen.GetStrData(SysVar.TInvoiceTable, "UnitNo").ToString.Trim
                End If
                cSubject = "INVOICE Attached in PDF format"
            End If
            Dim frmx As New EMail(cEmail1.ToString, cEmail2.ToString, cEmail3.ToString, cBody, cFileName.ToString, cSubject.ToString)
            frmx.ShowDialog(Me)
            frmx.Dispose()
            Refresh()
            Cursor.Current = Cursors.Default
            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnEMail.Enabled = True
            BtnPrint.Enabled = True
            GC.Collect()
        End If
    End Sub


End Class
