' Builds a printable work order for the single order number given to the constructor, using the
' form's shared Pdoc preview document, and sends it to a preview window, a printer preview or an
' exported PDF for e-mail. On load, display settings (colour, header format, grid style, whether
' money is shown) are read into fields; each button first saves the typed signature name and then
' calls PrWOHead. PrWOHead resets Pdoc, installs a page header and footer, and calls MakeBody,
' which assembles nested tables from the work order record, WORDDET, WOPART, WOLAB, CUSTOMER and
' SYSVALUE. All builders read the shared SysVar.TWOrderTable, which must be positioned on this
' order; several of them re-Find it by the ORDERNUM key before reading it. With Option Compare
' Text, string equality tests ignore case, so "format 1" matches "FORMAT 1".
Option Compare Text
Imports C1.C1Preview
Imports C1.Win.C1SpellChecker
Imports VistaDB.Provider

Public Class PrWorkOrder
    ''' <summary>
    ''' Order number passed to the constructor. Every SQL query and every TWOrderTable.Find in this
    ''' class is keyed on it, and FormClosing resets it to 0.
    ''' </summary>
    Dim nOrdNum As Long
    ''' <summary>
    ''' Running count of WORDDET lines placed by FillWORequest. PrWOHead zeroes it, and
    ''' FillPartsDetail adds it to its own row count to work out how many blank filler rows to
    ''' append.
    ''' </summary>
    Dim nAllLines As Integer
    ''' <summary>
    ''' Display flags set during Load. lShowDollars false leaves every money cell blank, lColor
    ''' switches headings and labels between red or blue and black, and lHorizontal picks full grid
    ''' lines (True) or vertical-only lines (False) for the detail tables.
    ''' </summary>
    Dim lShowDollars, lColor, lHorizontal As Boolean
    ''' <summary>
    ''' Header layout name from SYSVALUE.WOFORMAT, trimmed. MakeHeaderOptions treats "FORMAT 1" and
    ''' "FORMAT 2" alike and sends any other value to the centred-logo layout. Load replaces a blank
    ''' value with "FORMAT 1".
    ''' </summary>
    Dim cWoFormat As String

    ''' <summary>
    ''' Only stores the order number. No data is read until the Load event runs.
    ''' </summary>
    Sub New(ByVal nWo As Long)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nOrdNum = nWo
    End Sub
    ''' <summary>
    ''' Picks one of the two page-header builders. Because Option Compare Text is on, the test
    ''' ignores case. For example, "Format 2" gives the logo-left layout of MakeHeader, and "FORMAT
    ''' 3" gives MakeHeaderMiddle.
    ''' </summary>
    Private Sub MakeHeaderOptions()
        If cWoFormat = "FORMAT 1" Or cWoFormat = "FORMAT 2" Then
            MakeHeader()
        Else
            MakeHeaderMiddle()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole document from scratch. Each MakeHeaderOptions or MakeFooter call assigns
    ''' a newly built table to Pdoc.PageLayout.PageHeader or PageFooter, so the pair built after
    ''' StartDoc is the one in place while MakeBody renders. Every RenderBlock in MakeBody has to
    ''' sit between StartDoc and EndDoc.
    ''' </summary>
    Private Sub PrWOHead()
        ' Must be zeroed before MakeBody runs. Otherwise a second preview in the same session
        ' would add the work-requested count again, and FillPartsDetail would append fewer filler
        ' rows.
        nAllLines = 0
        ' The same Pdoc serves Preview, Print and E-Mail, so the content of the previous build is
        ' cleared first.
        Pdoc.Clear()
        ' Allows the document to be built even though its content is not set up to reflow.
        Pdoc.AllowNonReflowableDocs = True
        ' Page margins are given as unit strings. The bottom margin is slightly larger than the
        ' others.
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".35in"
        ' A default line on all four sides of the document style frames the content.
        Pdoc.Style.Borders.Top = LineDef.Default
        Pdoc.Style.Borders.Bottom = LineDef.Default
        Pdoc.Style.Borders.Right = LineDef.Default
        Pdoc.Style.Borders.Left = LineDef.Default
        ' Times New Roman is the base font. Individual cells override it with their own size,
        ' weight or face, such as Calibri in the footer.
        Pdoc.Style.FontName = "Times New Roman"
        ' The colour setting from SysFunc.ColorSet sets the base text colour. Headings set their
        ' own red or black later.
        If lColor = True Then
            Pdoc.Style.TextColor = Color.Blue
        Else
            Pdoc.Style.TextColor = Color.Black
        End If
        ' First header and footer build, done before StartDoc.
        MakeHeaderOptions()

        MakeFooter()

        ' StartDoc opens rendering. The header, footer and body built after this point are what
        ' the finished document contains, and EndDoc completes it.
        Pdoc.StartDoc()
        MakeHeaderOptions()
        MakeBody()
        MakeFooter()
        Pdoc.EndDoc()
    End Sub
    ''' <summary>
    ''' Saves the name typed in TxtSigOf into the SigOf field of this order. Nothing is written when
    ''' the order cannot be found or DBFOpen.LockRecord returns False; in both cases the method
    ''' returns quietly. Every button handler calls this first, so the name is kept even if the user
    ''' only exits.
    ''' </summary>
    Private Sub SaveSigOf()

        ' Lookup key format used throughout the class: the literal "ORDERNUM:" followed by the
        ' number. For example, order 1502 gives "ORDERNUM:1502" on the WORDER_ORDERNUM index.
        If SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNum, "WORDER_ORDERNUM", False, False) = True Then
            If DBFOpen.LockRecord(SysVar.TWOrderTable, "Work Order Table") Then
                ' Trims the text before storing it, so a name of only spaces is saved as empty.
                SysVar.TWOrderTable.PutString("SigOf", TxtSigOf.Text.ToString.Trim)
                ' Post writes the change before Unlock releases the lock on the current row,
                ' identified by its RowId. Unlocking first would release the lock on a record that
                ' still has unsaved edits.
                SysVar.TWOrderTable.Post()
                SysVar.TWOrderTable.Unlock(SysVar.TWOrderTable.CurrentRow.RowId)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the work-order display defaults from SYSVALUE into cWoFormat, lHorizontal and
    ''' lShowDollars. Each row overwrites the previous one, so the last row returned wins. If the
    ''' user cancels the query, an empty table is used and the loop runs zero times, leaving the
    ''' defaults set here and in Load.
    ''' </summary>
    Private Sub LoadSysvalueWoDef()
        Dim lRetry As Boolean = True
        Dim SysValueSet As New DataSet
        Dim SysCmd As VistaDBCommand = Nothing
        Dim SysDA As VistaDBDataAdapter
        Dim cSysValue As String

        Dim icount As Integer
        ' Money is shown unless SYSVALUE says otherwise, and this default also holds when the
        ' query is cancelled.
        lShowDollars = True

        ' Only these three columns are read. The header builders read the company columns of the
        ' same table separately.
        cSysValue = "SELECT SHOWDOLLARSWO, WOFORMAT, WOHORIZONTAL FROM SYSVALUE"
        ' Retries until Fill succeeds, showing the error each time. Success or Cancel on the error
        ' ends the loop.
        Do While lRetry
            ' The adapter and command are disposed only on the success path. The Catch branch
            ' disposes just the command before the next attempt.
            Try
                SysDA = New VistaDBDataAdapter
                SysCmd = New VistaDBCommand(cSysValue.ToString, SysVar.TConn)
                SysDA.SelectCommand = SysCmd
                SysDA.Fill(SysValueSet, "SYSVALUE")
                lRetry = False
                SysDA.Dispose()
                SysCmd.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                    ' Adding an empty SYSVALUE table lets the For loop below run zero times,
                    ' instead of failing when it indexes a table that was never filled.
                    If Not SysValueSet.Tables.Contains("SYSVALUE") Then SysValueSet.Tables.Add("SYSVALUE")
                End If
                If SysCmd IsNot Nothing Then SysCmd.Dispose()
            End Try
        Loop

        ' Rows.Count - 1 is -1 for an empty table, so the loop body is skipped and the earlier
        ' defaults remain.
        For icount = 0 To SysValueSet.Tables("SYSVALUE").Rows.Count - 1
            cWoFormat = SysValueSet.Tables("SYSVALUE").Rows(icount)("WOFORMAT").ToString.Trim
            lHorizontal = True
            ' The column value is converted implicitly to Boolean when assigned.
            lHorizontal = SysValueSet.Tables("SYSVALUE").Rows(icount)("WOHORIZONTAL")
            lShowDollars = SysValueSet.Tables("SYSVALUE").Rows(icount)("SHOWDOLLARSWO")
        Next icount
        ' Disposing the DataSet releases the filled table once the three values are copied into
        ' fields.
        SysValueSet.Dispose()


    End Sub

    ''' <summary>
    ''' Disposes the shared preview document and resets the form-level state. GC.Collect then forces
    ''' a collection to reclaim the rendered pages and images.
    ''' </summary>
    Private Sub PrWorkOrder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Pdoc.Dispose()
        nOrdNum = 0
        lShowDollars = False
        lColor = False
        nAllLines = 0
        lHorizontal = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab press, so Enter moves focus to the next control. SuppressKeyPress
    ''' stops the Enter itself from reaching the focused control, for example adding a new line in a
    ''' text box.
    ''' </summary>
    Private Sub PrWorkOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form before any output is built. Defaults are set before LoadSysvalueWoDef, so
    ''' a cancelled SYSVALUE query still leaves "FORMAT 1" with horizontal grid lines. Any exception
    ''' in the block is shown in full text and loading goes on, with spell checking still turned on
    ''' after the Try.
    ''' </summary>
    Private Sub PrWorkOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lColor = False
            ' Colour printing follows the system setting returned by SysFunc.ColorSet. The
            ' preceding False only matters if that call throws.
            lColor = SysFunc.ColorSet()
            ' Loads the system logo file. Both header builders later read Logo.Bmp from the user
            ' data path.
            SysFunc.LoadSysLogoFile()
            ToolTip.SetToolTip(BtnPrint, "Print Work Order directly to Printer")
            ToolTip.SetToolTip(BtnEMail, "E-Mail Work Order in PDF Format")
            ToolTip.SetToolTip(BtnPreview, "Preview Work Order")
            ToolTip.SetToolTip(BtnExit, "Close and Exit Print Work Order Screen")
            ' Defaults used if SYSVALUE returns no row or the user cancels its query.
            lHorizontal = True
            cWoFormat = "FORMAT 1"
            LoadSysvalueWoDef()
            ' A WOFORMAT column that is present but blank would otherwise send MakeHeaderOptions
            ' to the centred layout, so blank is mapped to "FORMAT 1" here.
            If cWoFormat.ToString.Trim.Length = 0 Then
                cWoFormat = "FORMAT 1"
            End If
            ' The outstanding-balance option starts checked only when IsItIxsator is true. The
            ' user can still change it.
            If SysFunc.IsItIxsator = True Then
                ChkOutstanding.Checked = True
            Else
                ChkOutstanding.Checked = False
            End If
            ' The e-mail button is made visible here; it is never hidden in this class.
            BtnEMail.Visible = True

            ' Positions the shared work-order table on this order so GetStrData just below, and
            ' the Fill* builders later, read this order's fields.
            SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNum, "WORDER_ORDERNUM", False, False)

            ' Restores any signature name saved earlier by SaveSigOf.
            TxtSigOf.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "SigOf").ToString.Trim
            ' Starts checked. When unchecked, FillPartsDetail leaves labour hours and prices
            ' blank, and FillTotals prints a space instead of every amount.
            ChkPrLabAmts.Checked = True

        Catch ex As Exception
            MsgBox("Error in creating Work Order:" & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Print Work Order")
        End Try
        ' Outside the Try, so spell checking on the notes box is turned on even when loading
        ' failed.
        C1SpellCheck.SetActiveSpellChecking(TxtNotes, True)
    End Sub
    ''' <summary>
    ''' Enables or disables all four action buttons together, so no second build can start while
    ''' Pdoc is in use. Only the preview handler uses it; the others set each button directly.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEMail.Enabled = lSet
        BtnPrint.Enabled = lSet
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub

    ''' <summary>
    ''' E-mail path: confirm with the user, save the signature, build the document, export it as a
    ''' PDF, look up the customer's three e-mail addresses and open the EMail dialog with the file
    ''' attached. The buttons stay disabled from the build until the dialog closes.
    ''' </summary>
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click
        Dim cMsgbox As String

        cMsgbox = "E-Mail Work Order in PDF format?"
        ' Answering No leaves before the signature is saved and before anything is built.
        If MsgBox(cMsgbox, MsgBoxStyle.YesNo, "E-Mail Work Order") = MsgBoxResult.No Then
            Exit Sub

        End If
        Dim cSendFile As String
        Dim crfrom As FrmStatus
        Dim crEMail As EMail
        Dim cCust_Id As String
        Dim cCustEmail1, cCustEmail2, cCustEmail3 As String


        ' Saves the signature first, so the stored name matches the one printed in the footer.
        SaveSigOf()

        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False
        Pdoc.Clear()
        Cursor.Current = Cursors.WaitCursor
        ' A status window stays up while the document is built and exported, and is disposed right
        ' after the export.
        crfrom = New FrmStatus
        crfrom.Show("Creating PDF File.... Please wait.....")
        PrWOHead()
        Cursor.Current = Cursors.WaitCursor

        ' The returned folder path and the fixed name are joined directly, so the folder path must
        ' end with a separator. Each export writes over the previous WorkOrd.PDF.
        cSendFile = SysFunc.ReturnUserDataPath().ToString + "WorkOrd.PDF"
        Pdoc.Export(cSendFile, True)
        Cursor.Current = Cursors.WaitCursor
        crfrom.Dispose()

        ' Start blank so an order with no Cust_Id still opens the e-mail dialog, just with empty
        ' address fields.
        cCustEmail1 = ""
        cCustEmail2 = ""
        cCustEmail3 = ""
        If DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.Length > 0 Then
            cCust_Id = DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim
            ' FillInSpace to width 20 is applied before the CUSTOMER lookup here and in
            ' FillCustInfo, FillVehicleInfo and ReturnCustDrAndExiry. Each compares CUST_ID with
            ' the padded value.
            cCust_Id = SysFunc.FillInSpace(cCust_Id.ToString, 20)
            Dim iCount As Integer
            Dim CustSet1 As New DataSet
            Dim CustCmd As VistaDBCommand = Nothing
            Dim CustDA As VistaDBDataAdapter
            Dim cCustomer, cSql As String
            cCustomer = "CUST_ID, EMAIL, EMAIL2, EMAIL3"

            ' SysFunc.PrepareStr builds the literal that is compared with CUST_ID.
            cSql = "SELECT " & cCustomer.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCust_Id.ToString)


            ' Unlike the SYSVALUE and detail queries, this lookup is tried once. On error it shows
            ' a message and adds an empty table, so all three addresses stay blank.
            Try
                CustDA = New VistaDBDataAdapter
                CustCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                CustDA.SelectCommand = CustCmd
                CustDA.Fill(CustSet1, "CUSTOMER")
                CustDA.Dispose()
                CustCmd.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Database Connection - SQL Error")
                If Not CustSet1.Tables.Contains("CUSTOMER") Then CustSet1.Tables.Add("CUSTOMER")
                If CustCmd IsNot Nothing Then CustCmd.Dispose()
            End Try

            ' If several rows matched, the last one supplies the addresses.
            For iCount = 0 To CustSet1.Tables("CUSTOMER").Rows.Count - 1
                cCustEmail1 = CustSet1.Tables("CUSTOMER").Rows(iCount)("EMAIL").ToString.Trim
                cCustEmail2 = CustSet1.Tables("CUSTOMER").Rows(iCount)("EMAIL2").ToString.Trim
                cCustEmail3 = CustSet1.Tables("CUSTOMER").Rows(iCount)("EMAIL3").ToString.Trim
            Next iCount
            CustSet1.Dispose()

        End If

        Dim cAddText As String
        Dim cSubject As String

        cAddText = "Work Order Attached in PDF format"
        ' Str puts a leading space before a positive number, and Trim removes it. For example,
        ' order 1502 gives the subject "Re: Work Order Number: 1502".
        cSubject = "Re: Work Order Number: " & Str(nOrdNum).ToString.Trim

        ' Only the bare file name "WorkOrd.PDF" is passed, while the export above used the full
        ' path in the user data folder.
        crEMail = New EMail(cCustEmail1.ToString, cCustEmail2.ToString, cCustEmail3.ToString, cAddText, "WorkOrd.PDF", cSubject.ToString)
        ' Modal, so the buttons are re-enabled only after the user closes the e-mail dialog.
        crEMail.ShowDialog(Me)
        crEMail.Dispose()
        Me.Refresh()
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnEMail.Enabled = True
        BtnPrint.Enabled = True
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Saves the signature name and then sets DialogResult to OK, which closes the form when it was
    ''' opened with ShowDialog.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        SaveSigOf()
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds the document and shows it in a modal PreviewNew window, with buttons disabled so the
    ''' document cannot be rebuilt underneath it. Pdoc is cleared again after the window closes, to
    ''' free the rendered pages.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Dim PrBox As PreviewNew
        SaveSigOf()
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        Pdoc.Clear()
        PrWOHead()
        ' The third argument is False here and True in the print handler. That flag, together with
        ' ShowDialog versus Show, is the only difference between the two PreviewNew calls.
        PrBox = New PreviewNew(Pdoc, "Print Work Order", False)
        PrBox.ShowDialog(Me)
        PrBox.Dispose()
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same build as preview, but PreviewNew is created with its third argument True and shown with
    ''' Show(Me) rather than ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        Dim PrBox As PreviewNew
        SaveSigOf()
        Pdoc.Clear()
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        PrWOHead()
        PrBox = New PreviewNew(Pdoc, "Print Work Order", True)
        PrBox.Show(Me)
        PrBox.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
    End Sub

    ''' <summary>
    ''' Lays out the body as a sequence of render blocks: a customer and vehicle block, a work-order
    ''' number banner, the work-requested list, the parts and labour heading, the side-by-side
    ''' detail grid, and a signature-plus-totals block. Every table is filled before the first
    ''' RenderBlock, and the work-requested list is rendered only when WORDDET has a row for this
    ''' order.
    ''' </summary>
    Private Sub MakeBody()
        Dim rBody As RenderTable
        rBody = New RenderTable(Pdoc)

        ' Restarts page numbering at 1 where this table begins, so the footer's [PageNo] counts
        ' from the body's first page.
        rBody.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.Set, 1)


        With rBody
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"

            ' Marks the first two rows as a page header group, so the heading and the
            ' customer/vehicle row repeat at the top of each page if the table breaks across
            ' pages.
            .RowGroups(0, 2).Header = TableHeaderEnum.Page
            .RowGroups(0, 2).PageHeader = True


            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default

            .Rows(0).Style.Borders.Right = LineDef.Default
            .Rows(0).Style.Borders.Left = LineDef.Default

            ' A left border on the second heading cell draws the divider between the customer and
            ' vehicle headings.
            .Cells(0, 1).Style.Borders.Left = LineDef.Default

            .Rows(0).Style.BackColor = Color.LightGray
            .Cells(0, 0).Text = "CUSTOMER INFORMATION"
            .Cells(0, 1).Text = "VEHICLE INFORMATION"
            .Rows(0).Style.FontBold = True
            If lColor = True Then
                .Rows(0).Style.TextColor = Color.Red
            Else
                .Rows(0).Style.TextColor = Color.Black
            End If
        End With
        Dim rCust As RenderTable
        rCust = New RenderTable(Pdoc)
        ' FillCustInfo fills and returns the same table it receives. The assignment keeps the same
        ' object.
        rCust = FillCustInfo(rCust)


        Dim rVinfo As RenderTable
        rVinfo = New RenderTable(Pdoc)
        rVinfo = FillVehicleInfo(rVinfo)

        ' Row 1 nests the two filled tables side by side under their headings.
        rBody.Cells(1, 0).RenderObject = rCust
        rBody.Cells(1, 1).RenderObject = rVinfo

        Dim rWoNum As RenderTable
        rWoNum = New RenderTable(Pdoc)
        ' Two-row banner: row 0 holds the centred order title across both columns, and row 1 is a
        ' 1mm spacer whose side and vertical lines are removed so only the horizontal rule shows.
        rWoNum.Style.Spacing.Top = "2mm"
        rWoNum.RowGroups(0, 1).PageHeader = True
        rWoNum.RowGroups(0, 1).Header = TableHeaderEnum.Page
        rWoNum.Style.GridLines.All() = LineDef.Default
        rWoNum.Rows(0).Style.GridLines.Left = LineDef.Empty
        rWoNum.Rows(0).Style.GridLines.Right = LineDef.Empty
        rWoNum.Rows(1).Style.GridLines.Left = LineDef.Empty
        rWoNum.Rows(1).Style.GridLines.Right = LineDef.Empty
        rWoNum.Rows(1).Style.GridLines.Vert = LineDef.Empty

        With rWoNum
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"

            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default

            .Rows(0).Style.GridLines.Right = LineDef.Default
            .Rows(0).Style.GridLines.Left = LineDef.Default

            .Cells(0, 0).SpanCols = 2
            ' Str plus Trim removes the leading space Str adds. For example, order 1502 gives
            ' "WORK ORDER  1502".
            .Cells(0, 0).Text = "WORK ORDER  " & Str(nOrdNum).ToString.Trim
            If lColor = True Then
                .Rows(0).Style.TextColor = Color.Red
            Else
                .Rows(0).Style.TextColor = Color.Black
            End If
            .Rows(1).Height = "1mm"
            .Rows(0).Style.FontBold = True
            .Rows(0).Style.FontSize = 14
        End With

        Dim rLabel As RenderTable
        rLabel = New RenderTable(Pdoc)
        rLabel.Style.Spacing.Top = "2mm"
        rLabel.RowGroups(0, 1).PageHeader = True
        rLabel.RowGroups(0, 1).Header = TableHeaderEnum.Page
        rLabel.Style.GridLines.All() = LineDef.Default
        rLabel.Rows(0).Style.GridLines.Left = LineDef.Empty
        rLabel.Rows(0).Style.GridLines.Right = LineDef.Empty
        rLabel.Rows(1).Style.GridLines.Left = LineDef.Empty
        rLabel.Rows(1).Style.GridLines.Right = LineDef.Empty
        rLabel.Rows(1).Style.GridLines.Vert = LineDef.Empty


        With rLabel
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"

            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default

            .Rows(0).Style.GridLines.Right = LineDef.Default
            .Rows(0).Style.GridLines.Left = LineDef.Default
            .Cells(0, 1).Style.Borders.Left = LineDef.Default
            .Cells(0, 0).Text = "PARTS DETAIL"
            ' The labour column heading uses US spelling when SysFunc.RetIsItUS is True, giving
            ' "LABOR DETAIL", and otherwise "LABOUR DETAIL".
            .Cells(0, 1).Text = IIf(SysFunc.RetIsItUS = True, "LABOR", "LABOUR") & " DETAIL"
            If lColor = True Then
                .Rows(0).Style.TextColor = Color.Red
            Else
                .Rows(0).Style.TextColor = Color.Black
            End If
            .Rows(1).Height = "1mm"
            .Rows(0).Style.FontBold = True
        End With
        Dim rLab As RenderTable
        rLab = New RenderTable(Pdoc)
        ' Must run before FillPartsDetail, because it adds the number of work-requested lines to
        ' nAllLines and FillPartsDetail uses that total to size its filler rows.
        rLab = FillWORequest(rLab)
        ' With lHorizontal False only vertical column lines remain. With True the full grid is
        ' drawn. The same rule is applied to the parts table below.
        If lHorizontal = False Then
            rLab.Style.GridLines.All = LineDef.Default
            rLab.Style.GridLines.Horz() = LineDef.Empty
            rLab.Style.GridLines.Vert() = LineDef.Default
        Else
            rLab.Style.GridLines.All = LineDef.Default
            rLab.Style.GridLines.Horz() = LineDef.Default
            rLab.Style.GridLines.Vert() = LineDef.Default
        End If

        Dim rPartDtl As RenderTable
        rPartDtl = New RenderTable(Pdoc)
        rPartDtl = FillPartsDetail(rPartDtl)
        If lHorizontal = False Then
            rPartDtl.Style.GridLines.All = LineDef.Default
            rPartDtl.Style.GridLines.Horz() = LineDef.Empty
            rPartDtl.Style.GridLines.Vert() = LineDef.Default
        Else
            rPartDtl.Style.GridLines.All = LineDef.Default
            rPartDtl.Style.GridLines.Horz() = LineDef.Default
            rPartDtl.Style.GridLines.Vert() = LineDef.Default
        End If

        ' Outer one-row table holding the signature text in column 0 and the totals in column 1.
        Dim rSigTot As RenderTable
        rSigTot = New RenderTable(Pdoc)
        rSigTot.Style.Spacing.Top = "3mm"

        Dim rSig As RenderTable
        rSig = New RenderTable(Pdoc)
        rSig = FillSigNature(rSig)


        Dim rTot As RenderTable
        rTot = New RenderTable(Pdoc)
        rTot.Style.GridLines.All = LineDef.Default
        ' FillTotals adds its rows to the table that already has full grid lines set above, and
        ' returns that same table.
        rTot = FillTotals(rTot)

        rSigTot.Cells(0, 0).RenderObject = rSig
        rSigTot.Cells(0, 1).RenderObject = rTot

        ' Auto sizing on the totals column and table shrinks them to their content, leaving the
        ' rest of the width to the signature column.
        rSigTot.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rTot.Width = Unit.Auto
        rTot.ColumnSizingMode = TableSizingModeEnum.Auto

        Pdoc.RenderBlock(rBody)
        Pdoc.RenderBlock(rWoNum)
        ' DBFOpen.CheckIfRecordExistsInt64 decides whether the work-requested list is printed.
        ' FillWORequest already ran above either way, and with no rows it added nothing to
        ' nAllLines.
        If DBFOpen.CheckIfRecordExistsInt64("WORDDET", "ORDERNUM", nOrdNum) = True Then
            Pdoc.RenderBlock(rLab)
        End If

        Pdoc.RenderBlock(rLabel)
        Pdoc.RenderBlock(rPartDtl)
        Pdoc.RenderBlock(rSigTot)


    End Sub
    ''' <summary>
    ''' Builds a two-column table with a grey header spanning both columns, then one row per WORDDET
    ''' record for this order with JOBDET in bold blue 9pt text. Each row increases nAllLines by
    ''' one. If the user cancels the query, only the header row is produced.
    ''' </summary>
    Private Function FillWORequest(ByVal rDetail As RenderTable) As RenderTable
        Dim RowCount As Integer
        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9
        ' The first two rows form a page-header group, so the header repeats if the list runs onto
        ' another page.
        rDetail.RowGroups(0, 2).Header = TableHeaderEnum.Page
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).SpanCols = 2
        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default

        rDetail.Cells(0, 0).Text = "WORK REQUESTED / PARTS"
        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rDetail.Rows(0).Style.FontBold = True
        RowCount = 1
        Dim iCount As Integer
        Dim lDo As Boolean = True
        Dim WoSet As New DataSet
        Dim WoCmd As VistaDBCommand = Nothing
        Dim WoDA As VistaDBDataAdapter
        Dim cSql As String
        ' The numeric order number is concatenated straight into the SQL text.
        cSql = "SELECT * FROM WORDDET WHERE ORDERNUM = " & nOrdNum
        ' Same retry-until-success loop as the other queries. Each failure shows a message and
        ' tries again unless the user cancels.
        Do While lDo
            Try
                WoDA = New VistaDBDataAdapter
                WoCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                WoDA.SelectCommand = WoCmd
                WoDA.Fill(WoSet, "WORDDET")
                lDo = False
                WoDA.Dispose()
                WoCmd.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Work Order Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDo = False
                    ' Adds an empty WORDDET table on cancel so the loop below sees zero rows
                    ' instead of a missing table.
                    If Not WoSet.Tables.Contains("WORDDET") Then WoSet.Tables.Add("WORDDET")
                End If
                If WoCmd IsNot Nothing Then WoCmd.Dispose()
            End Try
        Loop

        For iCount = 0 To WoSet.Tables("WORDDET").Rows.Count - 1
            ' Each job line spans both columns, so the text uses the full width of the table.
            rDetail.Cells(RowCount, 0).SpanCols = 2
            rDetail.Cells(RowCount, 0).Text = WoSet.Tables("WORDDET").Rows(iCount)("JOBDET").ToString.Trim
            rDetail.Cells(RowCount, 0).Style.TextColor = Color.Blue
            rDetail.Cells(RowCount, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            RowCount = RowCount + 1
            ' The shared counter is what FillPartsDetail later adds to its detail row count when
            ' deciding how much padding to append.
            nAllLines += 1
        Next
        WoSet.Dispose()
        Return rDetail
    End Function
    ''' <summary>
    ''' Builds the left half of the signature-and-totals block as one paragraph. It holds an
    ''' optional tax notice, the TERMS text from SYSVALUE, a "Work Order by" line, the invoice
    ''' number when one exists, the notes typed on the form and, optionally, the customer's
    ''' outstanding balance. Most lines use a bold child style; the terms line uses the paragraph's
    ''' default style.
    ''' </summary>
    Private Function FillSigNature(ByVal rSig As RenderTable) As RenderTable
        Dim rText As RenderParagraph
        rText = New RenderParagraph(Pdoc)
        Dim s1 As Style = rText.Style.Children.Add()
        s1.FontBold = True
        ' The tax notice appears only when the configured GST label is "GST" or "HST". Its wording
        ' comes from SysFunc.GetTaxText, using the order date, or today's date when OrdDate is
        ' null.
        If SysVar.iGstText.ToString.Trim.ToUpper = "GST" Or SysVar.iGstText.ToString.Trim.ToUpper = "HST" Then
            If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
                rText.Content.AddText("All items subject to " & SysFunc.GetTaxText("GST", CDate(SysVar.TWOrderTable.Get("OrdDate").Value)).ToString.Trim & vbCrLf, s1)
            Else
                rText.Content.AddText("All items subject to " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & vbCrLf, s1)
            End If
        End If

        rText.Content.AddText(DBFOpen.ReturnSysValueString("TERMS").ToString.Trim & vbCrLf & vbCrLf)
        rText.Content.AddText("Work Order by: ________________________________" & vbCrLf & vbCrLf, s1)

        ' An invoice number of 0 or less prints nothing. The "########0" format prints a whole
        ' number without separators, for example 4821 as "4821".
        If DBFOpen.GetInt64Data(SysVar.TWOrderTable, "Invoice") > 0 Then
            rText.Content.AddText("Invoice #: " & Format(DBFOpen.GetInt64Data(SysVar.TWOrderTable, "Invoice"), "########0") & vbCrLf & vbCrLf, s1)
        End If

        ' Notes come from the form's text box, not from the database, so they appear only in
        ' output built during this session.
        If Me.TxtNotes.Text.ToString.Trim.Length > 0 Then
            rText.Content.AddText(Me.TxtNotes.Text.ToString.Trim & vbCrLf, s1)
        End If
        ' Needs both the Outstanding box checked and a Cust_Id on the order. The balance is
        ' formatted with separators and two decimals, for example 1234.5 as "$1,234.50".
        If ChkOutstanding.Checked = True And DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.Length > 0 Then
            If DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.Length > 0 Then
                rText.Content.AddText("Total Invoices Outstanding: " & Format(SysFunc.GetCustomerBalance(DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString), "$###,###,##0.00") & vbCrLf, s1)
            End If
        End If

        ' Repositions the shared table on this order before returning, so the builders that follow
        ' read this order's fields even if a call above moved it.
        SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNum, "WORDER_ORDERNUM", False, False)
        rSig.Cells(0, 0).RenderObject = rText
        rSig.Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center
        rSig.Cells(0, 0).Style.LineSpacing = 150
        Return rSig

    End Function
    ''' <summary>
    ''' Returns how many rows WOPART or WOLAB holds for this order. The text is trimmed and
    ''' upper-cased, so "parts" in any case selects WOPART, and any other value, such as the
    ''' "LABOUR" passed by FillPartsDetail, counts WOLAB. A cancelled query gives 0.
    ''' </summary>
    Private Function GetPartLabLines(ByVal cWh As String) As Integer
        Dim nLines As Integer = 0
        If cWh.ToString.Trim.ToUpper = "PARTS" Then
            Dim lDo As Boolean = True
            Dim WoPartSet As New DataSet
            Dim WoCmd As VistaDBCommand = Nothing
            Dim WoDA As VistaDBDataAdapter
            Dim cSql As String

            ' Only ORDERNUM is selected, because the rows are only counted.
            cSql = "SELECT ORDERNUM FROM WOPART WHERE ORDERNUM = " & nOrdNum
            Do While lDo
                Try
                    WoDA = New VistaDBDataAdapter
                    WoCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                    WoDA.SelectCommand = WoCmd
                    WoDA.Fill(WoPartSet, "WOPART")
                    lDo = False
                    WoDA.Dispose()
                    WoCmd.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Work Order Parts Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lDo = False
                        If Not WoPartSet.Tables.Contains("WOPART") Then WoPartSet.Tables.Add("WOPART")
                    End If
                    If WoCmd IsNot Nothing Then WoCmd.Dispose()
                End Try
            Loop
            Dim iCount As Integer

            ' Adds one per row, which leaves nLines equal to the table's Rows.Count.
            For iCount = 0 To WoPartSet.Tables("WOPART").Rows.Count - 1

                nLines += 1

            Next
            WoPartSet.Dispose()

        Else

            Dim lDo As Boolean = True
            Dim WoLabSet As New DataSet
            Dim WoCmd As VistaDBCommand = Nothing
            Dim WoDA As VistaDBDataAdapter
            Dim cSql As String

            ' Labour rows are counted the same way from WOLAB.
            cSql = "SELECT ORDERNUM FROM WOLAB WHERE ORDERNUM = " & nOrdNum
            Do While lDo
                Try
                    WoDA = New VistaDBDataAdapter
                    WoCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                    WoDA.SelectCommand = WoCmd
                    WoDA.Fill(WoLabSet, "WOLAB")
                    lDo = False
                    WoDA.Dispose()
                    WoCmd.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Work Order Labor Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lDo = False
                        If Not WoLabSet.Tables.Contains("WOLAB") Then WoLabSet.Tables.Add("WOLAB")
                    End If
                    If WoCmd IsNot Nothing Then WoCmd.Dispose()
                End Try
            Loop

            Dim iCount As Integer

            For iCount = 0 To WoLabSet.Tables("WOLAB").Rows.Count - 1
                nLines += 1
            Next
            WoLabSet.Dispose()

        End If
        Return nLines
    End Function
    ''' <summary>
    ''' Builds the seven-column detail grid: quantity, description, each price and amount for parts
    ''' on the left, and hours, description and amount for labour on the right. Row i pairs the i-th
    ''' part with the i-th labour line, so the grid has as many rows as the longer list. Cells are
    ''' staged in a 1-based string array before being written to the table, and filler rows may be
    ''' appended at the end.
    ''' </summary>
    Private Function FillPartsDetail(ByVal rDetail As RenderTable) As RenderTable
        Dim szPrArr(,) As String
        Dim nLines, nPaLines, nCouns, nLabLines, RowCount As Integer

        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9
        ' The header row repeats at the top of each page when the grid breaks.
        rDetail.RowGroups(0, 1).PageHeader = True
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).Text = "QTY"
        rDetail.Cells(0, 1).Text = "DESCRIPTION"
        rDetail.Cells(0, 2).Text = "EACH"
        rDetail.Cells(0, 3).Text = "AMOUNT"
        rDetail.Cells(0, 4).Text = "HOURS"
        rDetail.Cells(0, 5).Text = "DESCRIPTION"
        rDetail.Cells(0, 6).Text = "AMOUNT"
        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Auto
        ' Number columns 0, 2, 3, 4 and 6 auto-size and align right. The two description columns
        ' wrap text instead.
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(3).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(4).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(6).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Rows(0).Style.FontBold = True
        rDetail.Cols(1).Style.WordWrap = True
        rDetail.Cols(5).Style.WordWrap = True

        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default

        RowCount = 1
        ' Row counts come from separate queries before the detail queries run. For example, 3
        ' parts and 5 labour lines give nLines 5, and rows 4 and 5 then have empty parts cells.
        nPaLines = GetPartLabLines("PARTS")
        nLabLines = GetPartLabLines("LABOUR")
        If nPaLines > nLabLines Then
            nLines = nPaLines
        Else
            nLines = nLabLines
        End If
        ' At least one row is kept, so an order with no parts or labour still shows one empty line
        ' under the header.
        If nLines = 0 Then
            nLines = 1
        End If

        ' ReDim (nLines, 7) allows indexes 0 to nLines and 0 to 7. Row 0 and column 0 are unused,
        ' because the code counts from 1.
        ReDim szPrArr(nLines, 7)
        For nCouns = 1 To nLines
            ' Every used slot starts as a single space, so the Trim calls when writing cells never
            ' meet Nothing, and slots without data print empty.
            szPrArr(nCouns, 1) = " "
            szPrArr(nCouns, 2) = " "
            szPrArr(nCouns, 3) = " "
            szPrArr(nCouns, 4) = " "
            szPrArr(nCouns, 5) = " "
            szPrArr(nCouns, 6) = " "
            szPrArr(nCouns, 7) = " "
        Next nCouns
        nCouns = 1

        Dim iCount As Integer
        Dim lDo As Boolean = True
        Dim PartSet As New DataSet
        Dim cSql As String
        Dim WoCmd As VistaDBCommand = Nothing
        Dim WoDA As VistaDBDataAdapter

        cSql = "SELECT ORDERNUM, QTY, DESCRIPT, EACH, PRICE FROM WOPART WHERE ORDERNUM = " & nOrdNum
        Do While lDo
            Try
                WoDA = New VistaDBDataAdapter
                WoCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                WoDA.SelectCommand = WoCmd
                WoDA.Fill(PartSet, "WOPART")
                lDo = False
                WoDA.Dispose()
                WoCmd.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Work Order Parts Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDo = False
                    If Not PartSet.Tables.Contains("WOPART") Then PartSet.Tables.Add("WOPART")
                End If
                If WoCmd IsNot Nothing Then WoCmd.Dispose()
            End Try
        Loop


        For iCount = 0 To PartSet.Tables("WOPART").Rows.Count - 1

            ' Quantity uses a thousands separator, for example 1200 prints as "1,200".
            szPrArr(nCouns, 1) = Format(PartSet.Tables("WOPART").Rows(iCount)("QTY"), "###,###,###")
            szPrArr(nCouns, 2) = PartSet.Tables("WOPART").Rows(iCount)("DESCRIPT").ToString.Trim
            ' When lShowDollars is False the price slots keep their space and print empty.
            If lShowDollars = True Then
                szPrArr(nCouns, 3) = Format(PartSet.Tables("WOPART").Rows(iCount)("EACH"), "$###,###,##0.00")
                szPrArr(nCouns, 4) = Format(PartSet.Tables("WOPART").Rows(iCount)("PRICE"), "$###,###,##0.00")
            End If
            nCouns += 1

        Next
        PartSet.Dispose()
        ' Reset to 1 so the labour rows fill the same array rows as the parts, starting again from
        ' the top.
        nCouns = 1

        Dim labSet As New DataSet
        lDo = True
        cSql = "SELECT ORDERNUM, HOURS, DESCRIPT, PRICE FROM WOLAB WHERE ORDERNUM = " & nOrdNum

        Do While lDo
            Try
                WoDA = New VistaDBDataAdapter
                WoCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                WoDA.SelectCommand = WoCmd
                WoDA.Fill(labSet, "WOLAB")
                lDo = False
                WoDA.Dispose()
                WoCmd.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Work Order Labor Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDo = False
                    If Not labSet.Tables.Contains("WOLAB") Then labSet.Tables.Add("WOLAB")
                End If
                If WoCmd IsNot Nothing Then WoCmd.Dispose()
            End Try
        Loop


        For iCount = 0 To labSet.Tables("WOLAB").Rows.Count - 1

            ' Hours print only when ChkPrLabAmts is checked. The "###,###.##" format gives up to
            ' two decimals, for example 1.5 prints as "1.5".
            If ChkPrLabAmts.Checked = True Then
                szPrArr(nCouns, 5) = Format(labSet.Tables("WOLAB").Rows(iCount)("HOURS"), "###,###.##")
            End If
            szPrArr(nCouns, 6) = labSet.Tables("WOLAB").Rows(iCount)("DESCRIPT").ToString.Trim
            ' The labour price needs both the checkbox and lShowDollars, while the labour
            ' description prints in every case.
            If ChkPrLabAmts.Checked = True And lShowDollars = True Then
                szPrArr(nCouns, 7) = Format(labSet.Tables("WOLAB").Rows(iCount)("PRICE"), "$###,###,##0.00")
            End If
            nCouns += 1

        Next
        labSet.Dispose()

        ' Copies array rows 1 to nLines into table rows 1 onward, below the header in row 0.
        For nCouns = 1 To nLines
            rDetail.Rows(RowCount).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            rDetail.Cells(RowCount, 0).Text = szPrArr(nCouns, 1).ToString.Trim
            rDetail.Cells(RowCount, 1).Text = szPrArr(nCouns, 2).ToString.Trim
            rDetail.Cells(RowCount, 2).Text = szPrArr(nCouns, 3).ToString.Trim
            rDetail.Cells(RowCount, 3).Text = szPrArr(nCouns, 4).ToString.Trim
            rDetail.Cells(RowCount, 4).Text = szPrArr(nCouns, 5).ToString.Trim
            rDetail.Cells(RowCount, 5).Text = szPrArr(nCouns, 6).ToString.Trim
            rDetail.Cells(RowCount, 6).Text = szPrArr(nCouns, 7).ToString.Trim
            RowCount = RowCount + 1

        Next
        ' Filler rows are added unless iLicCode equals one fixed code. nLines then becomes the
        ' detail row count plus nAllLines, and when that total is 9 or less, blank rows are added
        ' until the two together make 9. For example, 2 detail rows and 1 work-requested line give
        ' 3, and the loop from 3 to 8 adds 6 blank rows.
        If SysVar.iLicCode.ToString.Trim <> "H432DG65DG761266" Then
            nLines = nLines + nAllLines
            If nLines <= 9 Then
                ' The loop reuses nLines as its counter. With a total of exactly 9 it runs from 9
                ' to 8, which is zero times.
                For nLines = nLines To 8
                    rDetail.Cells(RowCount, 1).Text = " "
                    RowCount = RowCount + 1
                Next

            End If
        End If
        Return rDetail
    End Function
    ''' <summary>
    ''' Fills a three-row table: row 0 blank, row 1 the address block, and row 2 the phone and Attn
    ''' lines aligned to the bottom. When the order has no Cust_Id, the address comes from the work
    ''' order's own fields; otherwise it comes from the CUSTOMER row. Optional lines are packed
    ''' upward so no blank gaps appear.
    ''' </summary>
    Private Function FillCustInfo(ByVal rCust As RenderTable) As RenderTable
        ' Declared with upper bound 6, so indexes 0 to 6 exist. Only 1 to 6 are used as address
        ' lines.
        Dim szAddrarr(6) As String
        Dim cPhone As String = ""
        Dim cAttn As String = ""
        Dim cCust_Id As String = ""
        Dim cCityProv As String = ""
        Dim LineCounter As Integer
        Dim cSql, cCustomer As String

        ' Unused address lines stay empty strings, so the joined block below ends in empty lines
        ' rather than failing on Nothing.
        For LineCounter = 1 To 6
            szAddrarr(LineCounter) = ""
        Next LineCounter
        ' Walk-in order: the name and address typed on the work order itself are used, with no
        ' Attn contact.
        If DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.Length = 0 Then
            LineCounter = 1
            szAddrarr(LineCounter) = DBFOpen.GetStrData(SysVar.TWOrderTable, "Company").ToString.Trim
            LineCounter = LineCounter + 1
            If DBFOpen.GetStrData(SysVar.TWOrderTable, "Comp2").ToString.Trim.Length > 0 Then
                szAddrarr(LineCounter) = DBFOpen.GetStrData(SysVar.TWOrderTable, "Comp2").ToString.Trim
                LineCounter = LineCounter + 1
            End If
            szAddrarr(LineCounter) = DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr1").ToString.Trim
            LineCounter = LineCounter + 1
            If DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr2").ToString.Trim.Length > 0 Then
                szAddrarr(LineCounter) = DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr2").ToString.Trim
                LineCounter = LineCounter + 1
            End If
            cCityProv = SysFunc.CityProv(DBFOpen.GetStrData(SysVar.TWOrderTable, "City").ToString, DBFOpen.GetStrData(SysVar.TWOrderTable, "Province").ToString, DBFOpen.GetStrData(SysVar.TWOrderTable, "PostalCode").ToString)
            ' A city/province result of 0 or 1 characters is dropped instead of printed as a line.
            If cCityProv.ToString.Trim.Length > 1 Then
                szAddrarr(LineCounter) = cCityProv.ToString
            End If
            cPhone = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TWOrderTable, "Phone").ToString)
        Else
            cCust_Id = DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim
            cCust_Id = SysFunc.FillInSpace(cCust_Id.ToString, 20)
            Dim iCount As Integer
            Dim CustSet1 As New DataSet
            Dim CustCmd As VistaDBCommand = Nothing
            Dim CustDA As VistaDBDataAdapter

            cCustomer = "CUST_ID, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, CELLNO, CONTACT"

            ' Fetches the customer's address, phone, cell number and contact for the padded
            ' Cust_Id. An error shows a message and leaves the address lines empty.
            cSql = "SELECT " & cCustomer.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCust_Id.ToString)


            Try
                CustDA = New VistaDBDataAdapter
                CustCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                CustDA.SelectCommand = CustCmd
                CustDA.Fill(CustSet1, "CUSTOMER")
                CustDA.Dispose()
                CustCmd.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Database Connection - SQL Error")
                If Not CustSet1.Tables.Contains("CUSTOMER") Then CustSet1.Tables.Add("CUSTOMER")
                If CustCmd IsNot Nothing Then CustCmd.Dispose()
            End Try

            For iCount = 0 To CustSet1.Tables("CUSTOMER").Rows.Count - 1
                LineCounter = 1
                szAddrarr(LineCounter) = CustSet1.Tables("CUSTOMER").Rows(iCount)("COMPANY").ToString.Trim
                LineCounter = LineCounter + 1
                If CustSet1.Tables("CUSTOMER").Rows(iCount)("COMP2").ToString.Trim.Length > 0 Then
                    szAddrarr(LineCounter) = CustSet1.Tables("CUSTOMER").Rows(iCount)("COMP2").ToString.Trim
                    LineCounter = LineCounter + 1
                End If
                szAddrarr(LineCounter) = CustSet1.Tables("CUSTOMER").Rows(iCount)("ADDR1").ToString.Trim
                LineCounter = LineCounter + 1
                If CustSet1.Tables("CUSTOMER").Rows(iCount)("ADDR2").ToString.Trim.Length > 0 Then
                    szAddrarr(LineCounter) = CustSet1.Tables("CUSTOMER").Rows(iCount)("ADDR2").ToString.Trim
                    LineCounter = LineCounter + 1
                End If
                cCityProv = SysFunc.CityProv(CustSet1.Tables("CUSTOMER").Rows(iCount)("CITY").ToString, CustSet1.Tables("CUSTOMER").Rows(iCount)("PROVINCE").ToString, CustSet1.Tables("CUSTOMER").Rows(iCount)("POSTALCODE").ToString)
                If cCityProv.ToString.Trim.Length > 1 Then
                    szAddrarr(LineCounter) = cCityProv.ToString

                End If
                cPhone = SysFunc.ReturnPhoneFormat(CustSet1.Tables("CUSTOMER").Rows(iCount)("PHONE").ToString)
                If CustSet1.Tables("CUSTOMER").Rows(iCount)("CELLNO").ToString.Trim.Length > 0 Then
                    ' A cell number is appended after the main phone, for example "Telephone:
                    ' <phone>  Cell: <cell>" in the final text.
                    cPhone = cPhone.ToString.Trim & "  Cell: " & SysFunc.ReturnPhoneFormat(CustSet1.Tables("CUSTOMER").Rows(iCount)("CELLNO").ToString).ToString.Trim
                End If
                cAttn = CustSet1.Tables("CUSTOMER").Rows(iCount)("CONTACT").ToString.Trim
            Next iCount
            CustSet1.Dispose()

        End If
        rCust.Cells(0, 0).Text = " "
        ' When PRCUSTIDONINVOICE is set, the trimmed customer id is printed after the first
        ' address line. A walk-in order has no id, so nothing follows the name.
        If DBFOpen.ReturnSysValueBoolean("PRCUSTIDONINVOICE") = False Then

            rCust.Cells(1, 0).Text = szAddrarr(1).ToString & vbCrLf & _
                                     szAddrarr(2).ToString & vbCrLf & _
                                     szAddrarr(3).ToString & vbCrLf & _
                                     szAddrarr(4).ToString & vbCrLf & _
                                     szAddrarr(5).ToString & vbCrLf & _
                                     szAddrarr(6).ToString
        Else

            rCust.Cells(1, 0).Text = szAddrarr(1).ToString & "      " & cCust_Id.ToString.Trim & vbCrLf & _
                                     szAddrarr(2).ToString & vbCrLf & _
                                     szAddrarr(3).ToString & vbCrLf & _
                                     szAddrarr(4).ToString & vbCrLf & _
                                     szAddrarr(5).ToString & vbCrLf & _
                                     szAddrarr(6).ToString
        End If

        ' cCityProv is reused here to build the contact text for row 2. "Attn: " is printed even
        ' when the contact is empty.
        cCityProv = ""
        If cPhone.ToString.ToString.Trim.Length > 0 Then
            cCityProv = "Telephone: " & cPhone.ToString.Trim & vbCrLf
        End If
        cCityProv = cCityProv.ToString & "Attn: " & cAttn.ToString.Trim & vbCrLf
        rCust.Cells(2, 0).Text = cCityProv.ToString
        rCust.Cells(2, 0).Style.TextAlignVert = AlignVertEnum.Bottom
        rCust.Style.FontBold = True
        Return rCust

    End Function

    ''' <summary>
    ''' Fills a four-column label/value grid, rows 1 to 8, with vehicle and order fields. Labels in
    ''' columns 0 and 2 are bold and right-aligned, with their values in columns 1 and 3. The PST
    ''' number comes from the order's PstNo or, when that is blank, from the customer's PSTNO
    ''' column.
    ''' </summary>
    Private Function FillVehicleInfo(ByVal vInfo As RenderTable) As RenderTable
        Dim cPstNo As String = ""

        If DBFOpen.GetStrData(SysVar.TWOrderTable, "PstNo").ToString.Trim.Length > 0 Then
            cPstNo = DBFOpen.GetStrData(SysVar.TWOrderTable, "PstNo").ToString.Trim
        End If
        If cPstNo.ToString.Trim.Length = 0 Then
            If DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.Length > 0 Then
                Dim cCust_Id As String = DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim
                cCust_Id = SysFunc.FillInSpace(cCust_Id.ToString, 20)

                ' DBFOpen.ReturnNameOrDecription looks up PSTNO in CUSTOMER for the padded id. A
                ' blank result leaves cPstNo empty.
                Dim cName As String = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCust_Id.ToString, "PSTNO", "").ToString.Trim
                If cName.ToString.Trim.Length > 0 Then
                    cPstNo = cName.ToString.Trim
                End If
            End If
        End If

        ' Column 1 is fixed at 18% of the width; the other columns share what remains.
        vInfo.Cols(1).Size = "18%"

        vInfo.Style.MeasureTrailingSpaces = True
        vInfo.Cols(2).CellStyle.Padding.Left = "3mm"
        vInfo.Cols(1).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(3).CellStyle.Padding.Left = "1mm"

        vInfo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        vInfo.Cols(0).Style.FontBold = True
        vInfo.Cols(2).Style.FontBold = True
        vInfo.Cells(0, 0).Text = " "

        vInfo.Cells(1, 0).Text = "Plate No.: "
        vInfo.Cells(1, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "PlateNo").ToString.Trim
        vInfo.Cells(1, 2).Text = "Mileage: "
        ' Mileage is formatted with separators and followed by the KmMp text without a space, for
        ' example 123456 and "KM" become "123,456KM".
        vInfo.Cells(1, 3).Text = Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Mileage"), "#,###,###") & DBFOpen.GetStrData(SysVar.TWOrderTable, "KmMp").ToString.Trim

        vInfo.Cells(2, 0).Text = "Make: "
        vInfo.Cells(2, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Make").ToString.Trim
        vInfo.Cells(2, 2).Text = "Unit #: "
        vInfo.Cells(2, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "UnitNo").ToString.Trim

        vInfo.Cells(3, 0).Text = "Vehicle ID: "
        vInfo.Cells(3, 1).Style.FontSize = 8
        vInfo.Cells(3, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Veh_Id").ToString.Trim
        vInfo.Cells(3, 2).Text = "Year: "
        vInfo.Cells(3, 3).Text = Format(DBFOpen.GetInt32Data(SysVar.TWOrderTable, "Year"), "####")
        vInfo.Cells(4, 0).Text = "Reg. No.: "
        vInfo.Cells(4, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "RegNo").ToString.Trim
        ' Row 4 shows a claim number when the order is an insurance invoice or already has a claim
        ' number, and a purchase-order number otherwise.
        If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "InsInv") = True Or DBFOpen.GetStrData(SysVar.TWOrderTable, "ClaimNo").ToString.Trim.Length > 0 Then
            vInfo.Cells(4, 2).Text = "Claim #: "
            vInfo.Cells(4, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "ClaimNo").ToString.Trim
        Else
            vInfo.Cells(4, 2).Text = "P.O #: "
            vInfo.Cells(4, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "PONum").ToString.Trim
        End If

        vInfo.Cells(5, 0).Text = "Model: "
        vInfo.Cells(5, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Model").ToString.Trim
        vInfo.Cells(5, 2).Text = "GL Code: "
        vInfo.Cells(5, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "GLCode").ToString.Trim
        vInfo.Cells(6, 0).Text = "Engine Type: "
        vInfo.Cells(6, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "EngineType").ToString.Trim

        vInfo.Cells(6, 2).Text = "Transmission: "
        vInfo.Cells(6, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "TransMissionType").ToString.Trim
        ' The label for row 7 uses the configured PST tax name, so it changes with the tax setup.
        vInfo.Cells(7, 0).Text = SysVar.iPstText.ToString.Trim & " No.: "
        vInfo.Cells(7, 1).Text = cPstNo.ToString.Trim
        vInfo.Cells(7, 2).Text = "MVI Decal: "
        vInfo.Cells(7, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Decal").ToString.Trim
        vInfo.Cells(8, 0).Text = "Hours: "
        vInfo.Cells(8, 1).Text = Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Hours"), "#,###,###.##")

        vInfo.Cells(8, 2).Text = "MVI Expiry: "
        ' Expiry is printed only when MvDate is not null, in the form "MMM dd, yyyy".
        If SysVar.TWOrderTable.Get("MvDate").IsNull = False Then
            vInfo.Cells(8, 3).Text = Format(SysVar.TWOrderTable.Get("MVDate").Value, "MMM dd, yyyy")
        End If
        ' In colour mode labels are blue and values black. In monochrome they keep the document's
        ' black text.
        If lColor = True Then
            vInfo.Cols(0).Style.TextColor = Color.Blue
            vInfo.Cols(2).Style.TextColor = Color.Blue

            vInfo.Cols(1).Style.TextColor = Color.Black
            vInfo.Cols(3).Style.TextColor = Color.Black
        End If

        vInfo.Style.FontBold = True
        vInfo.Style.FontSize = 9
        Return vInfo

    End Function
    ''' <summary>
    ''' Builds the right half of the signature-and-totals block as label/amount rows. Labour, parts,
    ''' sub-total, the GST-type tax and the final total are always listed; supplies, levy, discount,
    ''' the four other taxes and PST appear only when non-zero, and a deductible row appears for
    ''' insurance invoices. RowCount always points at the next free row, so optional rows move the
    ''' ones below them up. Amounts appear only when lShowDollars is set, and show a space when
    ''' ChkPrLabAmts is unchecked.
    ''' </summary>
    Private Function FillTotals(ByVal rTot As RenderTable) As RenderTable
        ' Read once so every amount in this table follows the same checkbox state.
        Dim bShow As Boolean = ChkPrLabAmts.Checked
        Dim RowCount As Integer
        rTot.Style.FontBold = True
        rTot.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rTot.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
        rTot.CellStyle.Padding.All = "1mm"
        ' Wide left padding on both columns keeps labels and amounts apart once the table
        ' auto-sizes to its content.
        rTot.Cols(0).CellStyle.Padding.Left = "15mm"
        rTot.Cols(0).CellStyle.Padding.Right = "5mm"
        rTot.Cols(1).CellStyle.Padding.Left = "15mm"

        rTot.Cells(0, 0).Text = "Total " & IIf(SysFunc.RetIsItUS = True, "Labor", "Labour") & ": "
        If lShowDollars = True Then
            rTot.Cells(0, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Labour"), "$###,###,##0.00"), " ")
        End If
        rTot.Cells(1, 0).Text = "Total Parts: "
        If lShowDollars = True Then
            rTot.Cells(1, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Parts"), "$###,###,##0.00"), " ")
        End If
        RowCount = 2

        If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Supplies") <> 0 Then
            rTot.Cells(RowCount, 0).Text = "Shop Supplies: "
            If lShowDollars = True Then
                rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Supplies"), "$###,###,##0.00"), " ")
            End If
            RowCount = RowCount + 1
        End If
        If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Levy") <> 0 Then
            rTot.Cells(RowCount, 0).Text = "Environment Handling Levy: "
            If lShowDollars = True Then
                rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Levy"), "$###,###,##0.00"), " ")
            End If
            RowCount = RowCount + 1
        End If
        If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Discount") <> 0 Then
            rTot.Cells(RowCount, 0).Text = "- Discount: "
            If lShowDollars = True Then
                ' The discount is shown in parentheses to mark it as a reduction, for example 15
                ' prints as "($15.00)".
                rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Discount"), "($###,###,##0.00)"), " ")
            End If
            RowCount = RowCount + 1
        End If
        ' Sub-Total always takes the next row, which is row 2 when no supplies, levy or discount
        ' apply.
        rTot.Cells(RowCount, 0).Text = "Sub-Total: "
        If lShowDollars = True Then
            rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "SubTot"), "$###,###,##0.00"), " ")
        End If
        RowCount = RowCount + 1
        If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax1") <> 0 Then
            rTot.Cells(RowCount, 0).Text = SysVar.iOtherTax1Text.ToString.Trim & ": "
            If lShowDollars = True Then
                rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax1"), "$###,###,##0.00"), " ")
            End If
            RowCount = RowCount + 1
        End If
        If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax2") <> 0 Then
            rTot.Cells(RowCount, 0).Text = SysVar.iOtherTax2Text.ToString.Trim & ": "
            If lShowDollars = True Then
                rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax2"), "$###,###,##0.00"), " ")
            End If
            RowCount = RowCount + 1
        End If
        If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax3") <> 0 Then
            rTot.Cells(RowCount, 0).Text = SysVar.iOtherTax3Text.ToString.Trim & ": "
            If lShowDollars = True Then
                rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax3"), "$###,###,##0.00"), " ")
            End If
            RowCount = RowCount + 1
        End If
        If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax4") <> 0 Then
            rTot.Cells(RowCount, 0).Text = SysVar.iOtherTax4Text.ToString.Trim & ": "
            If lShowDollars = True Then
                rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "OtherTax4"), "$###,###,##0.00"), " ")
            End If
            RowCount = RowCount + 1
        End If

        ' For HST the label text comes from SysFunc.GetTaxText using the order date, or today's
        ' date when OrdDate is null. Any other setting prints the configured name upper-cased. The
        ' row is printed even when the amount is zero.
        If SysVar.iGstText.ToString.Trim.ToUpper = "HST" Then
            If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
                rTot.Cells(RowCount, 0).Text = SysFunc.GetTaxText("GST", CDate(SysVar.TWOrderTable.Get("OrdDate").Value)).ToString.Trim & ": "
            Else
                rTot.Cells(RowCount, 0).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & ": "
            End If
        Else
            rTot.Cells(RowCount, 0).Text = SysVar.iGstText.ToString.Trim.ToUpper & ": "
        End If
        If lShowDollars = True Then
            rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Gst"), "$###,###,##0.00"), " ")
        End If
        RowCount = RowCount + 1
        ' PST appears only when non-zero, under the configured PST name.
        If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Pst") <> 0 Then
            rTot.Cells(RowCount, 0).Text = SysVar.iPstText.ToString.Trim & ": "
            If lShowDollars = True Then
                rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Pst"), "$###,###,##0.00"), " ")
            End If
            RowCount = RowCount + 1
        End If
        Dim Insamount As Double
        Dim deductAmt As Double = 0

        ' Insurance invoice: the deductible row shows the amount the customer pays. It is the
        ' Deductible field plus GST and/or PST when IncGst or IncPst is set, and the same
        ' deductAmt is later subtracted from the total.
        If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "InsInv") = True Then
            deductAmt = DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Deductible")

            ' Both flags set adds both taxes. The ElseIf branches below handle GST alone, PST
            ' alone, or neither.
            If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncGst") = True And DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncPst") = True Then
                deductAmt = deductAmt + DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Gst") + DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Pst")
                rTot.Cells(RowCount, 0).Text = "Deductible + 100% Taxes: "
                If lShowDollars = True Then
                    rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(deductAmt, "$###,###,##0.00"), " ")
                End If
            ElseIf DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncGst") = True Then
                deductAmt = deductAmt + DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Gst")
                If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
                    rTot.Cells(RowCount, 0).Text = "Deductible + 100% " & SysFunc.GetTaxText("GST", CDate(SysVar.TWOrderTable.Get("OrdDate").Value)).ToString.Trim & ": "
                Else
                    rTot.Cells(RowCount, 0).Text = "Deductible + 100% " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & ": "
                End If
                If lShowDollars = True Then
                    rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(deductAmt, "$###,###,##0.00"), " ")
                End If

            ElseIf DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncPst") = True Then
                deductAmt = deductAmt + DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Pst")
                rTot.Cells(RowCount, 0).Text = "Deductible + 100% " & SysVar.iPstText.ToString.Trim & ": "

                If lShowDollars = True Then
                    rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(deductAmt, "$###,###,##0.00"), " ")
                End If
            Else
                rTot.Cells(RowCount, 0).Text = "Deductible: "
                If lShowDollars = True Then
                    rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(deductAmt, "$###,###,##0.00"), " ")
                End If
            End If
            RowCount = RowCount + 1
        End If
        ' Repositions the shared table on this order before reading Total, so the last figure
        ' comes from this order's record.
        SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNum, "WORDER_ORDERNUM", False, False)

        ' The printed total is Total minus deductAmt, with deductAmt 0 for non-insurance orders.
        ' For example, Total 500 with a deductible of 100 plus 25 GST prints 375.
        Insamount = DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Total") - deductAmt
        rTot.Cells(RowCount, 0).Text = "Work Order Total: "
        If lShowDollars = True Then
            ' The format string ends with a space, so the final amount is printed with one
            ' trailing blank.
            rTot.Cells(RowCount, 1).Text = IIf(bShow = True, Format(Insamount, "$###,###,##0.00 "), " ")
        End If

        Return rTot

    End Function
    ''' <summary>
    ''' Builds the page header for "FORMAT 1" and "FORMAT 2": the logo in column 0 spanning several
    ''' rows, the client name centred in column 1 and "No.:" with the order number in columns 2 and
    ''' 3. When PRINTNAMEONWORKORDER is false only the logo is placed there. Below come the company
    ''' address block, the date row, the tax-number row and an optional INVHEAD line.
    ''' </summary>
    Private Sub MakeHeader()
        Dim rHead As RenderTable
        Dim RowCount As Integer
        rHead = New RenderTable(Pdoc)
        ' The table is assigned to the page layout before it is filled. The layout holds the same
        ' object, so the cells set later appear in the header.
        Pdoc.PageLayout.PageHeader = rHead
        rHead.Style.Borders.Bottom = LineDef.Default
        rHead.Style.Spacing.Bottom = ".5mm"
        rHead.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rHead.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rHead.Cols(3).SizingMode = TableSizingModeEnum.Auto
        rHead.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rHead.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rHead.Style.MeasureTrailingSpaces = True
        rHead.Cols(3).CellStyle.Padding.Left = "2mm"

        Dim cAddr1 As String = ""
        Dim cAddr2 As String = ""
        Dim cPhone1 As String = ""
        Dim cWeb As String = ""
        Dim cGSTNo As String = ""
        Dim cComp_2 As String = ""
        Dim cInvHead As String = ""

        Dim lSV As Boolean = True
        Dim lPrEach As Boolean = True
        Dim SysSet As New DataSet
        Dim SysCmd As VistaDBCommand = Nothing
        Dim SysDA As VistaDBDataAdapter
        Dim cSql As String
        Dim iCount As Integer
        ' Company details come from SYSVALUE. Only the last row returned is kept.
        cSql = "SELECT COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO, PRINTNAMEONWORKORDER, INVHEAD FROM SYSVALUE"
        Do While lSV
            Try
                SysDA = New VistaDBDataAdapter
                SysCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                SysDA.SelectCommand = SysCmd
                SysDA.Fill(SysSet, "SYSVALUE")
                lSV = False
                SysDA.Dispose()
                SysCmd.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lSV = False
                    If Not SysSet.Tables.Contains("SYSVALUE") Then SysSet.Tables.Add("SYSVALUE")
                End If
                If SysCmd IsNot Nothing Then SysCmd.Dispose()
            End Try
        Loop

        For iCount = 0 To SysSet.Tables("SYSVALUE").Rows.Count - 1
            cComp_2 = SysSet.Tables("SYSVALUE").Rows(iCount)("COMP2").ToString.Trim
            cInvHead = SysSet.Tables("SYSVALUE").Rows(iCount)("INVHEAD").ToString.Trim
            cGSTNo = SysSet.Tables("SYSVALUE").Rows(iCount)("GSTNO").ToString.Trim
            ' PRINTNAMEONWORKORDER is converted implicitly to Boolean. It decides whether the
            ' client name and order number are printed beside the logo.
            lPrEach = SysSet.Tables("SYSVALUE").Rows(iCount)("PRINTNAMEONWORKORDER")
            cAddr1 = SysSet.Tables("SYSVALUE").Rows(iCount)("ADDR1").ToString.Trim
            If SysSet.Tables("SYSVALUE").Rows(iCount)("ADDR2").ToString.Trim.Length > 0 Then
                ' A second address line is joined to the first on the same printed line, separated
                ' by three spaces.
                cAddr1 = cAddr1 & "   " & SysSet.Tables("SYSVALUE").Rows(iCount)("ADDR2").ToString.Trim
            End If
            ' The postal code is passed to SysFunc.CityProv as empty and appended afterwards after
            ' one space.
            cAddr2 = SysFunc.CityProv(SysSet.Tables("SYSVALUE").Rows(iCount)("CITY").ToString, SysSet.Tables("SYSVALUE").Rows(iCount)("PROVINCE").ToString, "").ToString.Trim
            cAddr2 = cAddr2 & " " & SysSet.Tables("SYSVALUE").Rows(iCount)("POSTALCODE").ToString.Trim
            cPhone1 = "Telephone " & SysFunc.ReturnPhoneFormat(SysSet.Tables("SYSVALUE").Rows(iCount)("PHONE").ToString).ToString.Trim
            If SysSet.Tables("SYSVALUE").Rows(iCount)("FAX").ToString.Trim.Length > 0 Then
                cPhone1 = cPhone1 & "   FAX  " & SysFunc.ReturnPhoneFormat(SysSet.Tables("SYSVALUE").Rows(iCount)("FAX").ToString).ToString.Trim
            End If
            ' E-mail and website share one line with two spaces between them, and Trim removes the
            ' leading spaces when there is no e-mail. For example, only a website gives just the
            ' website.
            If SysSet.Tables("SYSVALUE").Rows(iCount)("EMAIL").ToString.Trim.Length > 0 Then
                cWeb = cWeb & SysSet.Tables("SYSVALUE").Rows(iCount)("EMAIL").ToString.Trim

            End If
            If SysSet.Tables("SYSVALUE").Rows(iCount)("WEBSITE").ToString.Trim.Length > 0 Then
                cWeb = cWeb & "  " & SysSet.Tables("SYSVALUE").Rows(iCount)("WEBSITE").ToString.Trim
            End If
            cWeb = cWeb.ToString.Trim
        Next iCount
        SysSet.Dispose()

        Dim cPath As String
        cPath = SysFunc.ReturnUserDataPath().ToString
        If lPrEach = True Then

            'header table
            Dim imx As New RenderImage
            ' Image.FromFile keeps the file open until the image is disposed, so the logo is
            ' copied into a new Bitmap and the file image is disposed at the end of the Using
            ' block.
            Using fImg As Image = Image.FromFile(cPath.ToString & "Logo.Bmp")
                imx.Image = New Bitmap(fImg)
            End Using
            imx.Height = "2.4cm"
            ' In monochrome the logo gets a fixed 5.5cm width and spans 6 rows. In colour only the
            ' height is fixed and it spans 5 rows.
            If lColor = False Then
                imx.Width = "5.5cm"
            End If
            With rHead

                .RowGroups(0, 2).Header = TableHeaderEnum.Page
                .Cells(0, 0).RenderObject = imx
                If lColor = False Then
                    .Cells(0, 0).SpanRows = 6
                Else
                    .Cells(0, 0).SpanRows = 5
                End If

                .Cells(0, 1).Style.FontSize = 18
                .Cells(0, 1).Style.FontUnderline = True
                .Cells(0, 1).Text = SysVar.iClientName.ToString.Trim

                .Cells(0, 2).Text = "No.:"
                .Cells(0, 2).Style.TextColor = Color.Red
                .Cells(0, 2).Style.FontSize = 18
                If lColor = True Then
                    .Cells(0, 1).Style.TextColor = Color.Red
                    .Cells(0, 2).Style.TextColor = Color.Red
                Else
                    .Cells(0, 1).Style.TextColor = Color.Black
                    .Cells(0, 2).Style.TextColor = Color.Black
                End If
                ' The number comes from the OrderNum field of the positioned work-order record.
                .Cells(0, 3).Text = CStr(DBFOpen.GetInt64Data(SysVar.TWOrderTable, "OrderNum")).ToString.Trim
                If lColor = True Then
                    .Cells(0, 3).Style.TextColor = Color.Red
                Else
                    .Cells(0, 3).Style.TextColor = Color.Black
                End If

                .Cells(0, 3).Style.FontSize = 18
                ' RowCount becomes 2 when a second company name (COMP2) takes row 1, and stays 1
                ' otherwise. The address block and date go on that row.
                RowCount = 1
                If cComp_2.ToString.Trim.Length > 0 Then
                    .Cells(RowCount, 1).Text = cComp_2.ToString.Trim()
                    If lColor = True Then
                        .Cells(RowCount, 1).Style.TextColor = Color.Red
                    Else
                        .Cells(RowCount, 1).Style.TextColor = Color.Black
                    End If
                    .Cells(RowCount, 1).Style.FontSize = 18
                    .Cells(RowCount, 1).Style.FontUnderline = True
                    RowCount = RowCount + 1
                End If
            End With
        Else

            ' Without the name, the address block and date start directly on row 1 next to the
            ' logo.
            RowCount = 1
            Dim imx As New RenderImage
            Using fImg As Image = Image.FromFile(cPath.ToString & "Logo.Bmp")
                imx.Image = New Bitmap(fImg)
            End Using
            imx.Height = "2.4cm"
            If lColor = False Then
                imx.Width = "5.5cm"
            End If
            With rHead

                .RowGroups(0, 2).Header = TableHeaderEnum.Page
                .Cells(0, 0).RenderObject = imx
                If lColor = False Then
                    .Cells(0, 0).SpanRows = 6
                Else
                    .Cells(0, 0).SpanRows = 5
                End If

            End With
        End If
        ' The company address, phone/fax and web lines go in one small italic cell, centred
        ' vertically.
        rHead.Cells(RowCount, 1).Style.FontSize = 8
        rHead.Cells(RowCount, 1).Text = cAddr1.ToString.Trim & vbCrLf & cAddr2.ToString.Trim & vbCrLf & cPhone1.ToString.Trim & vbCrLf & cWeb.ToString.Trim
        rHead.Cells(RowCount, 1).Style.FontItalic = True
        rHead.Cells(RowCount, 1).Style.TextAlignVert = AlignVertEnum.Center

        rHead.Cells(RowCount, 3).Style.TextColor = Color.Blue
        If lColor = True Then
            rHead.Cells(RowCount, 2).Style.TextColor = Color.Blue
        Else
            rHead.Cells(RowCount, 2).Style.TextColor = Color.Black
        End If

        rHead.Cells(RowCount, 2).Text = "W/O Date: "

        ' The date value appears only when OrdDate is not null; the "W/O Date: " label is printed
        ' in either case.
        If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
            If lColor = True Then
                rHead.Cells(RowCount, 3).Style.TextColor = Color.Blue
            Else
                rHead.Cells(RowCount, 3).Style.TextColor = Color.Black
            End If
            rHead.Cells(RowCount, 3).Text = Format(SysVar.TWOrderTable.Get("OrdDate").Value, "MMM dd, yyyy")
        End If

        RowCount = RowCount + 1
        If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
            ' The tax-number label comes from SysFunc.GetTaxText for the order date, or today's
            ' date when OrdDate is null, followed by " #: ".
            rHead.Cells(RowCount, 2).Text = SysFunc.GetTaxText("GST", CDate(SysVar.TWOrderTable.Get("OrdDate").Value)).ToString.Trim & " #: "
        Else
            rHead.Cells(RowCount, 2).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " #: "
        End If
        rHead.Cells(RowCount, 3).Style.TextColor = Color.Black
        rHead.Cells(RowCount, 3).Text = cGSTNo.ToString.Trim
        rHead.Cols(2).Style.FontBold = True
        rHead.Cols(3).Style.FontBold = True
        rHead.Cols(2).Style.FontSize = 10
        rHead.Cols(3).Style.FontSize = 10
        RowCount = RowCount + 1
        ' INVHEAD, when set, is printed bold italic across columns 1 and 2, on the row after the
        ' tax number.
        If cInvHead.ToString.Trim.Length > 0 Then
            rHead.Cells(RowCount, 1).SpanCols = 2
            rHead.Cells(RowCount, 1).Style.FontSize = 12
            rHead.Cells(RowCount, 1).Style.FontBold = True
            rHead.Cells(RowCount, 1).Style.FontItalic = True
            rHead.Cells(RowCount, 1).Text = cInvHead.ToString.Trim
        End If


    End Sub

    ''' <summary>
    ''' Alternative page header for any format other than "FORMAT 1" or "FORMAT 2". It puts the logo
    ''' in column 1, next to the centre, with the client name, second company name and address block
    ''' left-aligned in column 0. Columns 0 and 1 have fixed sizes instead of auto sizing, the
    ''' address cell spans three rows, and INVHEAD is placed one row lower in column 0.
    ''' </summary>
    Private Sub MakeHeaderMiddle()
        Dim rHead As RenderTable
        Dim RowCount As Integer
        rHead = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = rHead
        rHead.Style.Borders.Bottom = LineDef.Default
        rHead.Style.Spacing.Bottom = ".5mm"
        rHead.Cols(0).Size = 3.1
        rHead.Cols(1).Size = 2.4
        rHead.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rHead.Cols(3).SizingMode = TableSizingModeEnum.Auto
        rHead.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rHead.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rHead.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rHead.Style.MeasureTrailingSpaces = True
        rHead.Cols(3).CellStyle.Padding.Left = "2mm"

        Dim cAddr1 As String = ""
        Dim cAddr2 As String = ""
        Dim cPhone1 As String = ""
        Dim cWeb As String = ""
        Dim cGSTNo As String = ""
        Dim cComp_2 As String = ""
        Dim cInvHead As String = ""

        Dim lSV As Boolean = True

        Dim lPrEach As Boolean = True
        Dim SysSet As New DataSet
        Dim SysCmd As VistaDBCommand = Nothing
        Dim SysDA As VistaDBDataAdapter
        Dim cSql As String
        Dim iCount As Integer
        cSql = "SELECT COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO, PRINTNAMEONWORKORDER, INVHEAD FROM SYSVALUE"
        Do While lSV
            Try
                SysDA = New VistaDBDataAdapter
                SysCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                SysDA.SelectCommand = SysCmd
                SysDA.Fill(SysSet, "SYSVALUE")
                lSV = False
                SysDA.Dispose()
                SysCmd.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lSV = False
                    If Not SysSet.Tables.Contains("SYSVALUE") Then SysSet.Tables.Add("SYSVALUE")
                End If
                If SysCmd IsNot Nothing Then SysCmd.Dispose()
            End Try
        Loop

        For iCount = 0 To SysSet.Tables("SYSVALUE").Rows.Count - 1
            cComp_2 = SysSet.Tables("SYSVALUE").Rows(iCount)("COMP2").ToString.Trim
            cInvHead = SysSet.Tables("SYSVALUE").Rows(iCount)("INVHEAD").ToString.Trim
            cGSTNo = SysSet.Tables("SYSVALUE").Rows(iCount)("GSTNO").ToString.Trim
            lPrEach = SysSet.Tables("SYSVALUE").Rows(iCount)("PRINTNAMEONWORKORDER")

            cAddr1 = SysSet.Tables("SYSVALUE").Rows(iCount)("ADDR1").ToString.Trim
            If SysSet.Tables("SYSVALUE").Rows(iCount)("ADDR2").ToString.Trim.Length > 0 Then
                cAddr1 = cAddr1 & "   " & SysSet.Tables("SYSVALUE").Rows(iCount)("ADDR2").ToString.Trim
            End If
            cAddr2 = SysFunc.CityProv(SysSet.Tables("SYSVALUE").Rows(iCount)("CITY").ToString, SysSet.Tables("SYSVALUE").Rows(iCount)("PROVINCE").ToString, "").ToString.Trim
            cAddr2 = cAddr2 & " " & SysSet.Tables("SYSVALUE").Rows(iCount)("POSTALCODE").ToString.Trim
            cPhone1 = "Telephone " & SysFunc.ReturnPhoneFormat(SysSet.Tables("SYSVALUE").Rows(iCount)("PHONE").ToString).ToString.Trim
            If SysSet.Tables("SYSVALUE").Rows(iCount)("FAX").ToString.Trim.Length > 0 Then
                cPhone1 = cPhone1 & "   FAX  " & SysFunc.ReturnPhoneFormat(SysSet.Tables("SYSVALUE").Rows(iCount)("FAX").ToString).ToString.Trim
            End If
            If SysSet.Tables("SYSVALUE").Rows(iCount)("EMAIL").ToString.Trim.Length > 0 Then
                cWeb = cWeb & SysSet.Tables("SYSVALUE").Rows(iCount)("EMAIL").ToString.Trim

            End If
            If SysSet.Tables("SYSVALUE").Rows(iCount)("WEBSITE").ToString.Trim.Length > 0 Then
                cWeb = cWeb & "  " & SysSet.Tables("SYSVALUE").Rows(iCount)("WEBSITE").ToString.Trim
            End If
            cWeb = cWeb.ToString.Trim
        Next iCount
        SysSet.Dispose()

        Dim cPath As String

        cPath = SysFunc.ReturnUserDataPath().ToString
        If lPrEach = True Then

            'header table
            Dim imx As New RenderImage
            Using fImg As Image = Image.FromFile(cPath.ToString & "Logo.Bmp")
                imx.Image = New Bitmap(fImg)
            End Using
            imx.Height = "2.4cm"
            ' Here the logo width is set to 5.5cm in both colour and monochrome.
            imx.Width = "5.5cm"
            If lColor = False Then
                imx.Width = "5.5cm"
            End If
            With rHead
                .RowGroups(0, 2).Header = TableHeaderEnum.Page
                .Cells(0, 1).RenderObject = imx
                If lColor = False Then
                    .Cells(0, 1).SpanRows = 6
                Else
                    .Cells(0, 1).SpanRows = 5
                End If
                .Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
                If lColor = True Then
                    .Cells(0, 0).Style.TextColor = Color.Red
                Else
                    .Cells(0, 0).Style.TextColor = Color.Black
                End If
                ' The client name is 14pt for one specific iLicCode value and 12pt otherwise.
                ' Option Compare Text makes this comparison ignore case.
                If SysVar.iLicCode = "W467FT65HK761252" Then
                    .Cells(0, 0).Style.FontSize = 14
                Else
                    .Cells(0, 0).Style.FontSize = 12
                End If

                .Cells(0, 0).Style.FontUnderline = True
                ' As in MakeHeader, RowCount becomes 2 when COMP2 is printed and stays 1
                ' otherwise.
                RowCount = 1
                If cComp_2.ToString.Trim.Length > 0 Then
                    .Cells(RowCount, 0).Text = cComp_2.ToString.Trim()
                    If lColor = True Then
                        .Cells(RowCount, 0).Style.TextColor = Color.Red
                    Else
                        .Cells(RowCount, 0).Style.TextColor = Color.Black
                    End If
                    .Cells(RowCount, 0).Style.FontSize = 18
                    .Cells(RowCount, 0).Style.FontUnderline = True
                    RowCount = RowCount + 1
                End If
            End With
        Else

            Dim imx As New RenderImage
            Using fImg As Image = Image.FromFile(cPath.ToString & "Logo.Bmp")
                imx.Image = New Bitmap(fImg)
            End Using
            imx.Height = "2.4cm"
            imx.Width = "5.5cm"
            If lColor = False Then
                imx.Width = "5.5cm"
            End If
            With rHead
                .RowGroups(0, 2).Header = TableHeaderEnum.Page
                .Cells(0, 1).RenderObject = imx
                If lColor = False Then
                    .Cells(0, 1).SpanRows = 6
                Else
                    .Cells(0, 1).SpanRows = 5
                End If
            End With
        End If
        rHead.Cells(RowCount, 0).Style.FontSize = 8
        rHead.Cells(RowCount, 0).Text = cAddr1.ToString.Trim & vbCrLf & cAddr2.ToString.Trim & vbCrLf & cPhone1.ToString.Trim & vbCrLf & cWeb.ToString.Trim
        ' The address cell spans three rows, beside the date and tax-number rows in columns 2 and
        ' 3.
        rHead.Cells(RowCount, 0).SpanRows = 3
        rHead.Cells(RowCount, 0).Style.FontItalic = True
        rHead.Cells(RowCount, 0).Style.TextAlignVert = AlignVertEnum.Center
        If lColor = True Then
            rHead.Cells(RowCount, 2).Style.TextColor = Color.Blue
        Else
            rHead.Cells(RowCount, 2).Style.TextColor = Color.Black
        End If

        rHead.Cells(RowCount, 2).Text = "Work Order Date: "

        If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
            If lColor = True Then
                rHead.Cells(RowCount, 3).Style.TextColor = Color.Blue
            Else
                rHead.Cells(RowCount, 3).Style.TextColor = Color.Black
            End If
            rHead.Cells(RowCount, 3).Text = Format(SysVar.TWOrderTable.Get("OrdDate").Value, "MMM dd, yyyy")
        End If

        RowCount = RowCount + 1
        If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
            rHead.Cells(RowCount, 2).Text = SysFunc.GetTaxText("GST", CDate(SysVar.TWOrderTable.Get("OrdDate").Value)).ToString.Trim & " #: "
        Else
            rHead.Cells(RowCount, 2).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " #: "
        End If

        rHead.Cells(RowCount, 3).Style.TextColor = Color.Black
        rHead.Cells(RowCount, 3).Text = cGSTNo.ToString.Trim
        RowCount = RowCount + 1
        If cInvHead.ToString.Trim.Length > 0 Then
            ' The extra increment leaves one empty row between the tax-number row and the INVHEAD
            ' line.
            RowCount = RowCount + 1
            rHead.Cells(RowCount, 0).SpanCols = 1
            rHead.Cells(RowCount, 0).Style.FontSize = 12
            rHead.Cells(RowCount, 0).Style.FontBold = True
            rHead.Cells(RowCount, 0).Style.FontItalic = True
            rHead.Cells(RowCount, 0).Text = cInvHead.ToString.Trim
        End If
        rHead.Cols(2).Style.FontBold = True
        rHead.Cols(3).Style.FontBold = True
        rHead.Cols(2).Style.FontSize = 10
        rHead.Cols(3).Style.FontSize = 10


    End Sub

    ''' <summary>
    ''' Builds the page footer from the top down. It holds the LEGALWO text, then the WOTEXTBOLD
    ''' text with a spacer row (or a single blank row), then a signature section when TxtSigOf has
    ''' text, and a final row with a thank-you note, a credit or timestamp, and "Page x of y". For
    ''' example, with WOTEXTBOLD set and no signature, the final row is row 5; with neither it is
    ''' row 3.
    ''' </summary>
    Private Sub MakeFooter()
        Dim rFoot As RenderTable
        Dim RowCount As Integer
        rFoot = New RenderTable(Pdoc)
        RowCount = 0
        Pdoc.PageLayout.PageFooter = rFoot
        ' The legal text spans all three columns in 7pt italic, with 2mm of padding below it.
        rFoot.Cells(RowCount, 0).Text = DBFOpen.ReturnSysValueString("LEGALWO").ToString.Trim
        rFoot.Cells(RowCount, 0).SpanCols = 3
        rFoot.Cells(RowCount, 0).Style.FontSize = 7
        rFoot.Cells(RowCount, 0).Style.FontItalic = True
        rFoot.Cells(RowCount, 0).Style.TextAlignVert = AlignVertEnum.Center
        rFoot.Cells(RowCount, 0).CellStyle.Padding.Bottom = "2mm"
        RowCount = RowCount + 1
        rFoot.Cells(RowCount, 0).SpanCols = 3
        rFoot.Cells(RowCount, 0).Style.FontSize = 10
        rFoot.Cells(RowCount, 0).Style.FontBold = True
        rFoot.Cells(RowCount, 0).Style.TextColor = Color.Black
        rFoot.Cells(RowCount, 0).Style.FontName = "Calibri"
        ' Footer text from SYSVALUE, set in bold 10pt Calibri when it is non-empty.
        Dim cWOTextBold As String = DBFOpen.ReturnSysValueString("WOTEXTBOLD")
        If cWOTextBold.ToString.Trim.Length > 0 Then
            rFoot.Cells(RowCount, 0).Text = cWOTextBold.ToString.Trim
            RowCount = RowCount + 1
            rFoot.Cells(RowCount, 0).Text = "   "
            rFoot.Cells(RowCount, 0).SpanCols = 3
            RowCount = RowCount + 1
        Else
            rFoot.Cells(RowCount, 0).Text = "  "
        End If
        RowCount = RowCount + 1
        ' The signature block depends on the current text box rather than the saved SigOf field.
        ' It prints a signature line, the customer's licence details or a blank line for them, the
        ' signer's name indented under the line, and a "Drivers License #" caption.
        If Me.TxtSigOf.Text.ToString.Trim.Length > 0 Then
            rFoot.Rows(RowCount).Style.TextColor = Color.Black
            rFoot.Cells(RowCount, 0).SpanCols = 2
            rFoot.Cells(RowCount, 0).Text = "Authorized Signature: _______________________________________"
            rFoot.Cells(RowCount, 0).Style.FontSize = 9
            rFoot.Cells(RowCount, 0).Style.FontBold = True
            ' Repositions the shared table on this order before reading Cust_Id.
            SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNum, "WORDER_ORDERNUM", False, False)

            If DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.Length > 0 Then
                rFoot.Cells(RowCount, 2).Style.TextAlignHorz = AlignHorzEnum.Left
                ' Licence number and province from CUSTOMER. When both are empty, the result trims
                ' to "" and a blank underline is printed instead.
                Dim cDLic As String = ReturnCustDrAndExiry(DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString).ToString.Trim
                If cDLic.ToString.Trim.Length > 0 Then
                    rFoot.Cells(RowCount, 2).Text = cDLic.ToString.Trim
                    rFoot.Cells(RowCount, 2).Style.FontSize = 9
                    rFoot.Cells(RowCount, 2).Style.FontBold = True
                    rFoot.Cells(RowCount, 2).Style.FontUnderline = True
                Else
                    rFoot.Cells(RowCount, 2).Text = "________________________"
                    rFoot.Cells(RowCount, 2).Style.FontSize = 9
                    rFoot.Cells(RowCount, 2).Style.FontBold = True
                End If
            Else
                rFoot.Cells(RowCount, 2).Text = "________________________"
                rFoot.Cells(RowCount, 2).Style.FontSize = 9
                rFoot.Cells(RowCount, 2).Style.FontBold = True
            End If
            RowCount = RowCount + 1
            rFoot.Rows(RowCount).Style.TextColor = Color.Blue
            If lColor = True Then
                rFoot.Rows(RowCount).Style.TextColor = Color.Blue
            Else
                rFoot.Rows(RowCount).Style.TextColor = Color.Black
            End If
            rFoot.Cells(RowCount, 0).SpanCols = 2
            ' The leading spaces push the name to the right so it sits under the signature line
            ' above.
            rFoot.Cells(RowCount, 0).Text = "                                        " & TxtSigOf.Text.ToString.Trim
            rFoot.Cells(RowCount, 0).Style.FontSize = 9
            rFoot.Cells(RowCount, 0).Style.FontBold = True
            rFoot.Cells(RowCount, 0).Style.TextAlignVert = AlignVertEnum.Center

            rFoot.Cells(RowCount, 2).Style.TextAlignHorz = AlignHorzEnum.Left
            rFoot.Cells(RowCount, 2).Text = "Drivers License #"
            rFoot.Cells(RowCount, 2).Style.FontSize = 9
            rFoot.Cells(RowCount, 2).Style.FontBold = True
            RowCount = RowCount + 1
            rFoot.Cells(RowCount, 1).Text = " "
            rFoot.Cells(RowCount, 1).Style.FontSize = 9
            RowCount = RowCount + 1
        End If


        RowCount = RowCount + 1
        rFoot.Cells(RowCount, 0).Text = "Thank you for your business !"
        rFoot.Cells(RowCount, 0).Style.FontItalic = True
        rFoot.Cells(RowCount, 0).Style.FontSize = 9
        rFoot.Cells(RowCount, 0).Style.TextColor = Color.Red
        ' When iLicense is False a fixed credit line is printed. Otherwise the time of printing is
        ' shown, prefixed with "CANCELLED" for a cancelled order.
        If SysVar.iLicense = False Then
            rFoot.Cells(RowCount, 1).Text = "Designed by: DorvoLor Ltd."
        Else
            SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNum, "WORDER_ORDERNUM", False, False)
            If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "CancelledWO") = True Then
                ' Uses the current time, not the order date, so each build stamps when it was
                ' produced.
                rFoot.Cells(RowCount, 1).Text = "CANCELLED  " & Format(Now, "MMM dd,yyyy h:mm tt")

            Else
                rFoot.Cells(RowCount, 1).Text = Format(Now, "MMM dd,yyyy h:mm tt")
            End If
        End If
        rFoot.Cells(RowCount, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        ' The preview library fills in [PageNo] and [PageCount] at render time. MakeBody restarts
        ' the numbering at 1.
        rFoot.Cells(RowCount, 2).Text = "Page: [PageNo] of [PageCount]"
        rFoot.Cells(RowCount, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        rFoot.Cells(RowCount, 2).Style.FontBold = True
        rFoot.Cells(RowCount, 2).Style.FontSize = 10

    End Sub
    ''' <summary>
    ''' Returns the customer's DLNUM and DLPROV joined by three spaces and trimmed, for example
    ''' "A123   X" for DLNUM "A123" and DLPROV "X". No expiry column is read. The result is "" when
    ''' no row matches, when both fields are blank, or when the query fails after its error message.
    ''' </summary>
    Private Function ReturnCustDrAndExiry(ByVal cCust As String) As String
        Dim CustSet As New DataSet
        Dim CustCmd As VistaDBCommand = Nothing
        Dim CustDA As VistaDBDataAdapter
        Dim cSql, cCustomer As String

        Dim cDNum As String = ""

        ' The id is padded to width 20 before the lookup, as in the other CUSTOMER queries.
        cCust = SysFunc.FillInSpace(cCust.ToString, 20)
        cCustomer = "CUST_ID, DLNUM, DLPROV"

        cSql = "SELECT " & cCustomer.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCust.ToString)


        Try
            CustDA = New VistaDBDataAdapter
            CustCmd = New VistaDBCommand(cSql.ToString, SysVar.TConn)
            CustDA.SelectCommand = CustCmd
            CustDA.Fill(CustSet, "CUSTOMER")
            CustDA.Dispose()
            CustCmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Database Connection - SQL Error")
            If Not CustSet.Tables.Contains("CUSTOMER") Then CustSet.Tables.Add("CUSTOMER")
            If CustCmd IsNot Nothing Then CustCmd.Dispose()
        End Try
        Dim iCount As Integer

        ' If several rows matched, the last one supplies the result.
        For iCount = 0 To CustSet.Tables("CUSTOMER").Rows.Count - 1
            cDNum = CustSet.Tables("CUSTOMER").Rows(iCount)("DLNUM").ToString.Trim
            cDNum = cDNum & "   " & CustSet.Tables("CUSTOMER").Rows(iCount)("DLPROV").ToString.Trim
        Next iCount
        CustSet.Dispose()
        Return cDNum.ToString.Trim
    End Function


End Class
