' Lets the user search non-void invoices by customer, vehicle identifiers, date range and
' invoice-number range, then shows them in a grid with totals and prints, pays or opens them. The
' customer boxes (ID, name, phone, cell) are checked against the CUSTOMER table when focus leaves
' them, and F5 or a double-click opens the LookCust browser, which hands its pick back through
' iStrData. OpenDatabases builds the SQL, fills dsInv and binds it to DbGInv; the print, payment
' and invoice buttons read grid columns 0 and 14 and call it again to refresh. Grid column 17 is
' the selection checkbox that TotalSelection, SeeIfAnySelected and the multi-print path read.
' Option Compare Text makes every string = comparison in this class case-insensitive, including
' the "CLOSED", "TRUE" and "SELECT" tests.
Option Compare Text

Imports VistaDB.Provider
Imports C1.Win.C1TrueDBGrid

Public Class PrInv
    ''' <summary>
    ''' Result of the most recent search, bound to DbGInv and passed to PrInvoice for "ALL" and
    ''' "MULTI" printing; each OpenDatabases call replaces it.
    ''' </summary>
    Dim dsInv As DataSet
    ''' <summary>
    ''' Set by DbGInv_MouseUp only when the mouse is released over the data area, so a double-click
    ''' on headers or the filter bar does not jump to the print button.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Becomes True when the user moves or resizes a grid column; FormClosing asks whether to save
    ''' the layout only when it is set.
    ''' </summary>
    Private lColChg As Boolean

    Private Sub LookCustId()
        ' iStrData is reset before the dialog and read back only when LookCust returns OK, so a
        ' cancelled lookup leaves the box unchanged.
        iStrData = " "

        Dim frmR = New LookCust(Me.TxtSchId.Text.ToString, "CUSTID")

        If frmR.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TxtSchId.Text = iStrData.ToString
        End If
        frmR.Dispose()
    End Sub

    Private Sub LookCustPhone()
        iStrData = " "
        Dim frmR = New LookCust(Me.TdbPhone.Value.ToString, "PHONE")

        If frmR.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TdbPhone.Value = iStrData.ToString
        End If
        frmR.Dispose()
    End Sub

    Private Sub LookCustName()
        iStrData = " "
        Dim frmR = New LookCust(Me.TxtSchName.Text.ToString, "NAME")

        If frmR.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TxtSchName.Text = iStrData.ToString
        End If
        frmR.Dispose()
    End Sub

    Private Sub LookCustCell()
        ' Same exchange through iStrData, but the pick is written to the customer-ID box rather
        ' than to TdbCell, and CheckOnCustId then refills name and phone from that ID.
        iStrData = " "
        Dim frmR = New LookCust(Me.TdbCell.Value.ToString, "CELL")

        If frmR.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TxtSchId.Text = iStrData.ToString
            CheckOnCustId(iStrData.ToString)
        End If
        frmR.Dispose()
    End Sub

    ''' <summary>
    ''' Enables or disables every search input and action button together, so nothing can be clicked
    ''' while a query, print or child dialog is running.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        TxtSchId.Enabled = lSet
        TxtSchName.Enabled = lSet
        TdbPhone.Enabled = lSet
        TdbCell.Enabled = lSet
        TxtUnitNo.Enabled = lSet
        TxtPlateNo.Enabled = lSet
        TxtRegNo.Enabled = lSet
        TxtVeh_Id.Enabled = lSet
        TxtSixId.Enabled = lSet
        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.DbGInv.Enabled = lSet
        BtnSearch.Enabled = lSet
        BtnPrintOne.Enabled = lSet
        BtnAll.Enabled = lSet
        BtnPayment.Enabled = lSet
        BtnInvoice.Enabled = lSet
        BtnSelectAll.Enabled = lSet
        BtnPrList.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrGrid.Enabled = lSet
        Me.C1NFromInv.Enabled = lSet
        Me.C1NToInv.Enabled = lSet
    End Sub

    Private Sub OpenDatabases()
        Dim cmd As VistaDBCommand
        Dim DAdp As VistaDBDataAdapter

        Dim sSearch As String
        Dim sSelect As String

        Dim nOut As Double
        Dim nTot As Double

        Dim zCustId As String

        ' Invoice-number range check: from 100 to 50 is rejected; from 100 with to 0 is also
        ' rejected because 100 > 0; from 0 to 50 passes and later becomes INVOICE >= 0 AND INVOICE
        ' <= 50.
        If Me.C1NToInv.Value > 0 And Me.C1NFromInv.Value > 0 Then
            If Me.C1NFromInv.Value > Me.C1NToInv.Value Then
                MsgBox("Error in Invoice Number Range!", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Invoice Number Selection Validation")
                Exit Sub
            End If
        Else
            If Me.C1NFromInv.Value > 0 Or Me.C1NToInv.Value > 0 Then
                If Me.C1NFromInv.Value > Me.C1NToInv.Value Then
                    MsgBox("Error in Invoice Number Range!", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Invoice Number Selection Validation")
                    Exit Sub
                End If
            End If
        End If

        ' The date range is checked only when both dates are filled; with either one empty, no
        ' date filter is added at all.
        If (Me.C1DFromDate.ValueIsDbNull = False And Me.C1DToDate.ValueIsDbNull = False) Then ' Check if Range of Dates means "From"  is Earlier or Equal than "To" Date
            Dim FrDate As Date = Me.C1DFromDate.Value
            Dim ToDate As Date = Me.C1DToDate.Value

            If FrDate.Date > ToDate.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                Exit Sub
            End If
        End If

        ' Both validations exit before BtnSet(False), so a rejected range never leaves the
        ' controls disabled.
        LblMsg.Visible = False

        ' The literal 'False' AS SELECTED gives every fetched row an unchecked selection value, so
        ' a new search always starts with nothing selected.
        sSelect = "CUST_ID, INVOICE.INVOICE, INVDATE, PARTS, LABOUR, TOTAL, UNITNO, PLATENO, REGNO, SIXID, AMT_PAID, STATUS, COMPANY, PONUM, PHONE, VEH_ID, INVSTAT, OUTSTAND, 'False' AS SELECTED"
        zCustId = Me.TxtSchId.Text.ToString.Trim
        BtnSet(False)

        sSearch = "SELECT " & sSelect.ToString & " FROM INVOICE WHERE VOID = False"

        ' Customer IDs shorter than 20 characters go through FillInSpace with width 20 before
        ' comparison, so the key matches the form that helper gives for that width.
        If zCustId.ToString.Length > 0 Then
            If zCustId.ToString.Length < 20 Then
                zCustId = FillInSpace(zCustId.ToString, 20)
            End If
            sSearch = sSearch.ToString & " AND CUST_ID = " & PrepareStr(zCustId.ToString)
        End If

        If Me.ChkOutstanding.Checked = True Then
            ' The literal keeps its trailing space ('DUE ') and is matched exactly as written.
            sSearch = sSearch.ToString & " AND STATUS = 'DUE '"
        End If

        If Me.ChkClosed.Checked = True Then
            sSearch = sSearch.ToString & " AND INVSTAT = 'CLOSED'"
        End If

        ' Each vehicle box adds an exact-match condition only when it holds non-blank text, so
        ' empty boxes do not narrow the search.
        If Me.TxtPlateNo.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch.ToString & " AND PLATENO = " & PrepareStr(Me.TxtPlateNo.Text.ToString)
        End If

        If Me.TxtUnitNo.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch.ToString & " AND UNITNO = " & PrepareStr(Me.TxtUnitNo.Text.ToString)
        End If

        If Me.TxtRegNo.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch.ToString & " AND REGNO = " & PrepareStr(Me.TxtRegNo.Text.ToString)
        End If

        If Me.TxtVeh_Id.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch.ToString & " AND VEH_ID = " & PrepareStr(Me.TxtVeh_Id.Text.ToString)
        End If

        If Me.TxtSixId.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch.ToString & " AND SIXID = " & PrepareStr(Me.TxtSixId.Text.ToString)
        End If

        If (Me.C1DFromDate.ValueIsDbNull = False And Me.C1DToDate.ValueIsDbNull = False) Then ' Check if Range of Dates means "From"  is Earlier or Equal than "To" Date

            Dim FrDate As Date = Me.C1DFromDate.Value
            Dim ToDate As Date = Me.C1DToDate.Value

            ' The start date goes through RetDBFromDateFormatTime and the end date through
            ' RetDBDateFormatTime, and both use only the date part of the picker values.
            sSearch = sSearch.ToString & " AND (INVDATE BETWEEN '" & RetDBFromDateFormatTime(FrDate.Date) & "' AND '" & RetDBDateFormatTime(ToDate.Date) & "')"
        End If

        ' Runs when either bound is positive; both bounds are always written, so a To of 0 would
        ' match only invoice numbers up to 0, which is why the earlier check rejects that case.
        If Me.C1NFromInv.Value > 0 Or Me.C1NToInv.Value > 0 Then
            sSearch = sSearch.ToString & " AND (INVOICE.INVOICE >= " & Me.C1NFromInv.Value & " AND INVOICE.INVOICE <= " & Me.C1NToInv.Value & ")"
        End If

        ' Only ChkSortInv is tested, so when both sort boxes are unchecked the results are ordered
        ' by invoice date.
        If Me.ChkSortInv.Checked = True Then
            sSearch = sSearch.ToString & " ORDER BY INVOICE"
        Else
            sSearch = sSearch.ToString & " ORDER BY INVDATE"
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            DAdp = New VistaDBDataAdapter

            cmd = New VistaDBCommand(sSearch.ToString, TConn)
            DAdp.SelectCommand = cmd

            dsInv = New DataSet
            ' The adapter fills a new DataSet, and the grid is rebound to its INVOICE table each
            ' time, which drops any earlier checkbox marks.
            DAdp.Fill(dsInv, "INVOICE")
            DbGInv.SetDataBinding(dsInv, "INVOICE", True)
            DAdp.Dispose()
        Catch myerror As Exception
            MsgBox(myerror.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' After a failed query an empty INVOICE table is added when it is missing, so the
            ' later loops that look up Tables("INVOICE") have a table to read.
            If Not dsInv.Tables.Contains("INVOICE") Then dsInv.Tables.Add("INVOICE")
        End Try

        ' A Bookmark below zero means the grid has no current row, meaning the search returned
        ' nothing.
        If DbGInv.Bookmark < 0 Then
            MsgBox("No Invoices found!", MsgBoxStyle.Information, "Search Invoices to Print")
        Else
            LblMsg.Visible = True
            LblMsg.ResetText()

            nOut = 0
            nTot = 0
            ' Sums over DefaultView, in grid order. With rows TOTAL 100 and 50, where only the
            ' second is CLOSED with OUTSTAND 20, the label reads Total $150.00 and Balance Owing
            ' $20.00; Val turns non-numeric or null text into 0.
            For i = 0 To dsInv.Tables("INVOICE").DefaultView.Count - 1
                nTot = nTot + Val(dsInv.Tables("INVOICE").DefaultView(i).Item("TOTAL"))

                If dsInv.Tables("INVOICE").DefaultView(i).Item("INVSTAT").ToString.Trim = "CLOSED" Then
                    nOut = nOut + Val(dsInv.Tables("INVOICE").DefaultView(i).Item("OUTSTAND"))
                End If
            Next i

            LblMsg.Text = "Invoice(s) Total (OPEN AND CLOSED): " & Format(nTot, "$###,###,##0.00") & "  |   Balance Owing: " & Format(nOut, "$###,###,##0.00")
            LblMsg.Refresh()
        End If

        ' Column 17 is mapped to the strings "True" and "False" and drawn as a checkbox after each
        ' rebind; the other methods test it by comparing its text with "TRUE".
        Dim boolitems As C1.Win.C1TrueDBGrid.ValueItemCollection = New C1.Win.C1TrueDBGrid.ValueItemCollection
        boolitems.Add(New C1.Win.C1TrueDBGrid.ValueItem("True", "True"))
        boolitems.Add(New C1.Win.C1TrueDBGrid.ValueItem("False", "False"))
        Me.DbGInv.Columns(17).ValueItems.Values = boolitems
        Me.DbGInv.Columns(17).ValueItems.Translate = True
        Me.DbGInv.Columns(17).ValueItems.Presentation = PresentationEnum.CheckBox

        System.Windows.Forms.Cursor.Current = Cursors.Default

        BtnSet(True)

        ' The highlighted total is cleared because the new result has no checked rows.
        Me.C1NTot.Value = 0

    End Sub

    Private Sub PrInv_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is written to the user data path as PRINV.txt and SaveGridLayOut is called as
        ' well; PrInv_Load reads the same file back when ExistGridLayout reports it.
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                Me.DbGInv.SaveLayout(ReturnUserDataPath.ToString & "PRINV" & ".txt")
                SaveGridLayOut("PRINV")
            End If
        End If

        If dsInv IsNot Nothing Then
            dsInv.Dispose()
        End If

        lDClick = False
        lColChg = False
        Me.DbGInv.Dispose()

        ' Resetting the flags and disposing the dataset and grid here clears the form's state
        ' before it closes.
        GC.Collect()
    End Sub

    Private Sub PrInv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then
            ' KeyPreview is on, so Enter anywhere on the form but the grid becomes Tab. The key itself is
            ' suppressed.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(Me.TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(Me.TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(Me.BtnPrList, "Print Outstanding Invoice List of Selected customer on Grid Line")
        ToolTip.SetToolTip(Me.TxtPlateNo, "Enter Unit Plate Number you are looking for")
        ToolTip.SetToolTip(Me.TxtUnitNo, "Enter Unit Number you are looking for")
        ToolTip.SetToolTip(Me.TxtRegNo, "Enter Unit Registration Number you are looking for")
        ToolTip.SetToolTip(Me.TxtVeh_Id, "Enter Vehicle Identification Number (VIN) you are looking for")
        ToolTip.SetToolTip(Me.TxtSixId, "Enter Unit Last 8 digits of the VIN you are looking for")
        ToolTip.SetToolTip(Me.C1DFromDate, "Enter From Invoice Date to Select Invoices")
        ToolTip.SetToolTip(Me.C1DToDate, "Enter To Invoice Date to Select Invoices")
        ToolTip.SetToolTip(Me.C1NFromInv, "Search Between From and To Invoice Numbers")
        ToolTip.SetToolTip(Me.C1NToInv, "Search Between From and To Invoice Numbers")
        ToolTip.SetToolTip(Me.ChkOutstanding, "Check to Select Outstanding Invoices Only. Remove Check to Select Paid and outstanding Invoices")

        ToolTip.SetToolTip(Me.C1NTot, "Total Invoices Highlighted. Press F2 to Add Outstanding Amounts on Invoices highlighted.")
        ToolTip.SetToolTip(Me.BtnSearch, "Search Invoices that Meet your search Criteria")
        ToolTip.SetToolTip(Me.BtnSelectAll, "Click to select or remove selection")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Invoice Screen")
        ToolTip.SetToolTip(Me.BtnPrintOne, "Print Highlighted Invoices")
        ToolTip.SetToolTip(Me.BtnPayment, "Invoice Receipts - Payments")
        ToolTip.SetToolTip(Me.BtnAll, "Print All Invoices listed in the grid")
        ToolTip.SetToolTip(Me.BtnPrList, "Print All Invoices customer selected on Invoice line")

        lDClick = False
        lColChg = False

        ' Loading the saved layout happens before the grid is bound, so later code that reaches
        ' columns by index (0, 3, 4, 14, 16, 17) depends on the order that layout gives.
        If ExistGridLayout("PRINV") = True Then
            Me.DbGInv.LoadLayout(ReturnUserDataPath.ToString & "PRINV" & ".txt")
        End If

        Me.TxtSchId.Clear()
        Me.TxtSchName.Clear()
        Me.TxtRegNo.Clear()
        Me.TxtVeh_Id.Clear()
        Me.TxtUnitNo.Clear()
        Me.TxtSixId.Clear()
        Me.TxtPlateNo.Clear()

        Me.TdbPhone.MaxLength = 14
        ' Phone and cell share one mask and start from the same RetClientDefault("PHONE") value;
        ' the GotFocus handlers place the caret after a three-character value of this kind.
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        Me.TdbPhone.Value = RetClientDefault("PHONE")
        TdbCell.EditMask = "(999) 999-9999"
        TdbCell.MaskInfo.SaveLiterals = False
        Me.TdbCell.Value = RetClientDefault("PHONE")

        Me.TxtSchId.CharacterCasing = CharacterCasing.Upper
        Me.TxtSchName.CharacterCasing = CharacterCasing.Upper
        Me.TxtRegNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtVeh_Id.CharacterCasing = CharacterCasing.Upper
        Me.TxtPlateNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtSixId.CharacterCasing = CharacterCasing.Upper
        Me.C1NTot.Value = 0
        Me.C1NFromInv.Value = 0
        Me.C1NToInv.Value = 0
        Me.C1DFromDate.ValueIsDbNull = True
        Me.C1DToDate.ValueIsDbNull = True

        ' Only Search and Exit are usable at first; BtnSet(True) after a search enables the rest.
        Me.BtnSearch.Enabled = True
        BtnPrintOne.Enabled = False
        BtnAll.Enabled = False
        BtnPayment.Enabled = False
        BtnInvoice.Enabled = False
        BtnExit.Enabled = True
        BtnPrGrid.Enabled = False
        BtnPrList.Enabled = False
        BtnSelectAll.Enabled = False
        BtnSearch.Enabled = True

        Me.DbGInv.FilterBar = True

        If RetIsItUS() Then
            ' Only the caption changes for the US setting; the bound data is untouched.
            Me.DbGInv.Columns(3).Caption = "Labor"
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAll_Click(sender As System.Object, e As System.EventArgs) Handles BtnAll.Click
        Dim frmR As PrInvoice

        ' With no current row there is nothing to print, so the handler returns before disabling
        ' anything.
        If DbGInv.Bookmark < 0 Then Exit Sub

        BtnSet(False)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Runs the query again with the current filters so PrInvoice gets a freshly filled dsInv
        ' in "ALL" mode; any checkbox marks in the grid are discarded by the rebind.
        OpenDatabases()
        frmR = New PrInvoice(0, dsInv, "ALL", " ")

        frmR.ShowDialog(Me)
        frmR.Dispose()

        ' Lets pending UI messages run and then forces a collection after the print dialog closes,
        ' before the controls are re-enabled.
        System.Windows.Forms.Application.DoEvents()
        GC.Collect()

        BtnSet(True)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnPrintOne_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrintOne.Click
        Dim nCode As Long
        Dim sList As String

        BtnSet(False)

        ' SeeIfAnySelected also recalculates C1NTot as a side effect; C1NTot is set back to 0 at
        ' the end of this handler anyway.
        If SeeIfAnySelected() = False Then
            If DbGInv.Bookmark >= 0 Then
                ' With nothing checked, the current row's column 0 gives the invoice number, and
                ' PrInvoice gets an empty new DataSet in "ONE" mode.
                nCode = Val(DbGInv(DbGInv.Bookmark, 0).ToString)

                Dim dsRec As New DataSet
                Dim frmR = New PrInvoice(nCode, dsRec, "ONE", " ")

                frmR.ShowDialog(Me)
                frmR.Dispose()
                dsRec.Dispose()
            End If
        Else
            sList = ""
            ' Builds a semicolon list of the checked invoice numbers, such as "1001;1005". Str
            ' puts a leading space before positive numbers, which Trim removes.
            For i = 0 To Me.DbGInv.Splits(0).Rows.Count - 1
                If DbGInv(i, 17).ToString.Trim.ToUpper = "TRUE" Then
                    nCode = CLng(Val(DbGInv(i, 0).ToString.Trim))
                    If sList.ToString.Trim.Length = 0 Then
                        sList = Str(nCode).ToString.Trim
                    Else
                        sList = sList.ToString & ";" & Str(nCode).ToString.Trim
                    End If
                End If
            Next i

            If sList.ToString.Trim.Length > 0 Then
                Dim frmR = New PrInvoice(0, dsInv, "MULTI", sList.ToString)
                ' The form is disposed only when ShowDialog returns a result other than None.
                If frmR.ShowDialog(Me) <> System.Windows.Forms.DialogResult.None Then
                    frmR.Dispose()
                End If

            End If
        End If

        BtnSet(True)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.DbGInv.Enabled = True
        Me.C1NTot.Value = 0

        ' Unchecks every row after printing so the next print does not reuse the old selection.
        ClearSelection()

    End Sub

    Private Sub ClearSelection()

        If Me.DbGInv.Splits(0).Rows.Count > 0 Then
            For i = 0 To Me.DbGInv.Splits(0).Rows.Count - 1
                Me.DbGInv(i, 17) = False
            Next i
        End If
    End Sub

    Private Sub BtnSearch_Click(sender As System.Object, e As System.EventArgs) Handles BtnSearch.Click
        BtnPrGrid.Enabled = False
        OpenDatabases()
        ' Grid printing is enabled only when the search returned at least one row.
        If DbGInv.Bookmark >= 0 Then
            BtnPrGrid.Enabled = True
        End If

    End Sub

    Private Sub DbGInv_ColMove(sender As System.Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGInv.ColMove
        lColChg = True
    End Sub

    Private Sub DbGInv_ColResize(sender As System.Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGInv.ColResize
        lColChg = True
    End Sub

    Private Sub DbGInv_DoubleClick(sender As System.Object, e As System.EventArgs) Handles DbGInv.DoubleClick
        ' This works only when the MouseUp of the first click already set lDClick. The flag is
        ' cleared on every double-click, so the next one needs a fresh MouseUp over the data area.
        If lDClick = True Then
            BtnPrintOne.Focus()
        End If

        lDClick = False
    End Sub

    Private Sub DbGInv_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DbGInv.KeyDown
        ' Enter inside the grid prints: selected rows when any are checked, otherwise the current
        ' row. The form-level KeyDown leaves Enter alone while the grid has focus.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnPrintOne_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInv_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles DbGInv.MouseUp
        Select Case DbGInv.PointAt(e.X, e.Y)
            Case PointAtEnum.AtDataArea
                lDClick = True
            Case Else
                lDClick = False
        End Select
    End Sub

    Private Sub TdbPhone_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub

    Private Sub TdbPhone_GotFocus(sender As System.Object, e As System.EventArgs) Handles TdbPhone.GotFocus
        ' When the box holds just three characters, the caret goes after them, for example a value
        ' of length 3 gives SelectionStart 4.
        If Me.TdbPhone.Value.ToString.Trim.Length = 3 Then
            Me.TdbPhone.SelectionStart = Me.TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub

    Private Sub TdbPhone_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown
        If (e.KeyCode = Keys.F5) Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub

    Private Sub TdbPhone_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim sSearch As String
        Dim sSelect As String
        Dim zPhone As String
        Dim dsRec As DataSet
        Dim cmd As VistaDBCommand
        Dim DAdp As VistaDBDataAdapter
        Dim lFound As Boolean
        Dim nCnt As Integer

        zPhone = Me.TdbPhone.Value.ToString.Trim
        ' Values of three characters or fewer are not looked up, so the default value and a blank
        ' box pass without a message; longer values go through FillInSpace with width 14 before
        ' matching PHONE.
        If zPhone.ToString.Length > 3 Then
            If zPhone.ToString.Length < 14 Then
                zPhone = FillInSpace(zPhone.ToString, 14)
            End If
            dsRec = New DataSet
            sSelect = "CUST_ID, COMPANY, PHONE, CELLNO"
            sSearch = "SELECT " & sSelect.ToString & " FROM CUSTOMER WHERE PHONE = " & PrepareStr(zPhone.ToString)

            Try
                DAdp = New VistaDBDataAdapter
                cmd = New VistaDBCommand(sSearch.ToString, TConn)
                DAdp.SelectCommand = cmd
                DAdp.Fill(dsRec, "CUSTOMER")
                DAdp.Dispose()
            Catch myerror As Exception
                MsgBox(myerror.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                If Not dsRec.Tables.Contains("CUSTOMER") Then dsRec.Tables.Add("CUSTOMER")
            End Try

            lFound = False
            ' Every matching customer overwrites ID, name and phone in turn, so when several
            ' customers share a number the last row returned wins.
            For nCnt = 0 To dsRec.Tables("CUSTOMER").Rows.Count - 1
                lFound = True

                Me.TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False

                Me.TxtSchId.Text = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("CUST_ID").ToString.Trim
                Me.TxtSchName.Text = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("COMPANY").ToString.Trim
                Me.TdbPhone.Value = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("PHONE").ToString.Trim
            Next nCnt
            dsRec.Dispose()

            ' On no match both phone boxes return to the default and a message is shown; e.Cancel
            ' is not set, so focus still moves on.
            If lFound = False Then
                Me.TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                Me.TdbPhone.Value = RetClientDefault("PHONE")
                TdbCell.EditMask = "(999) 999-9999"
                TdbCell.MaskInfo.SaveLiterals = False
                Me.TdbCell.Value = RetClientDefault("PHONE")

                MsgBox("Customer Telephone Number NOT on File. Press F5 or Double Click to Search/Browse Customers!", MsgBoxStyle.Critical, "Customer Telephone Number Validation")
            End If
        End If
    End Sub

    Private Sub TxtSchId_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TxtSchId.DoubleClick
        LookCustId()
    End Sub

    Private Sub TxtSchId_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtSchId.KeyDown
        If (e.KeyCode = Keys.F5) Then
            e.Handled = True
            LookCustId()
        End If
    End Sub

    Private Sub TxtSchId_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating
        Dim sId As String

        sId = Me.TxtSchId.Text.ToString
        CheckOnCustId(sId.ToString)
    End Sub

    ''' <summary>
    ''' Looks up one customer by ID and fills name and phone from it. It is used both when the ID
    ''' box loses focus and after a cell-number lookup, and it returns True in every case, found or
    ''' not.
    ''' </summary>
    Private Function CheckOnCustId(cId As String) As Boolean
        Dim sSearch As String
        Dim sSelect As String
        Dim zCustId As String
        Dim dsRec As DataSet
        Dim cmd As VistaDBCommand
        Dim DAdp As VistaDBDataAdapter
        Dim lFound As Boolean
        Dim nCnt As Integer

        zCustId = cId.ToString
        ' An empty ID skips everything, so the name and phone boxes are left untouched.
        If zCustId.ToString.Length > 0 Then
            If zCustId.ToString.Length < 20 Then
                zCustId = FillInSpace(zCustId.ToString, 20)
            End If

            ' Name, cell and phone are cleared before the query, so they end up holding either the
            ' found customer's data or the defaults.
            Me.TxtSchName.Clear()
            Me.TdbCell.Text = ""
            Me.TdbPhone.Text = ""

            dsRec = New DataSet
            sSelect = "CUST_ID, COMPANY, PHONE, CELLNO"
            sSearch = "SELECT " & sSelect.ToString & " FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(zCustId.ToString)

            Try
                DAdp = New VistaDBDataAdapter
                cmd = New VistaDBCommand(sSearch.ToString, TConn)
                DAdp.SelectCommand = cmd
                DAdp.Fill(dsRec, "CUSTOMER")
                DAdp.Dispose()
            Catch myerror As Exception
                MsgBox(myerror.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                If Not dsRec.Tables.Contains("CUSTOMER") Then dsRec.Tables.Add("CUSTOMER")
            End Try

            lFound = False
            For nCnt = 0 To dsRec.Tables("CUSTOMER").Rows.Count - 1
                lFound = True

                Me.TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False

                Me.TxtSchId.Text = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("CUST_ID").ToString.Trim
                Me.TxtSchName.Text = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("COMPANY").ToString.Trim
                Me.TdbPhone.Value = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("PHONE").ToString.Trim
            Next nCnt
            dsRec.Dispose()

            ' An unknown ID clears the ID and name and resets both phone boxes to the default, so
            ' no stale customer data stays in the filters.
            If lFound = False Then
                MsgBox("Customer Code NOT on File. Press F5 or Double Click to Search / Browse Customer!", MsgBoxStyle.Critical, "Customer Code Validation")
                Me.TxtSchId.Clear()
                Me.TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                Me.TdbPhone.Value = RetClientDefault("PHONE")
                TdbCell.EditMask = "(999) 999-9999"
                TdbCell.MaskInfo.SaveLiterals = False
                Me.TdbCell.Value = RetClientDefault("PHONE")
                Me.TxtSchName.Clear()
            End If
        End If

        Return True
    End Function

    Private Sub TxtSchName_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TxtSchName.DoubleClick
        LookCustName()
    End Sub

    Private Sub TxtSchName_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtSchName.KeyDown
        If (e.KeyCode = Keys.F5) Then
            e.Handled = True
            LookCustName()
        End If
    End Sub

    Private Sub TxtSchName_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim sSearch As String
        Dim sSelect As String
        Dim zName As String
        Dim dsRec As DataSet
        Dim cmd As VistaDBCommand
        Dim DAdp As VistaDBDataAdapter
        Dim lFound As Boolean
        Dim nCnt As Integer

        ' The name is upper-cased and, when shorter than 50 characters, passed through FillInSpace
        ' with width 50 before an exact comparison with COMPANY.
        zName = Me.TxtSchName.Text.ToString.Trim.ToUpper
        If zName.ToString.Length > 0 Then
            If zName.ToString.Length < 50 Then
                zName = FillInSpace(zName.ToString, 50)
            End If

            dsRec = New DataSet
            sSelect = "CUST_ID, COMPANY, PHONE, CELLNO"
            sSearch = "SELECT " & sSelect.ToString & " FROM CUSTOMER WHERE COMPANY = " & PrepareStr(zName.ToString)

            Try
                DAdp = New VistaDBDataAdapter
                cmd = New VistaDBCommand(sSearch.ToString, TConn)
                DAdp.SelectCommand = cmd
                DAdp.Fill(dsRec, "CUSTOMER")
                DAdp.Dispose()
            Catch myerror As Exception
                MsgBox(myerror.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                If Not dsRec.Tables.Contains("CUSTOMER") Then dsRec.Tables.Add("CUSTOMER")
            End Try

            lFound = False
            For nCnt = 0 To dsRec.Tables("CUSTOMER").Rows.Count - 1
                lFound = True

                Me.TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                Me.TxtSchId.Text = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("CUST_ID").ToString.Trim
                Me.TxtSchName.Text = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("COMPANY").ToString.Trim
                Me.TdbPhone.Value = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("PHONE").ToString.Trim
            Next nCnt
            dsRec.Dispose()

            ' On no match the ID, name and cell are reset, but TdbPhone keeps its current value.
            If lFound = False Then
                MsgBox("Customer Name NOT on File. Press F5 or Double Click to Search Customer Name!", MsgBoxStyle.Critical, "Customer Name Validation")
                Me.TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                Me.TdbCell.EditMask = "(999) 999-9999"
                TdbCell.MaskInfo.SaveLiterals = False
                Me.TdbCell.Value = RetClientDefault("PHONE")
                Me.TxtSchName.Clear()
                Me.TxtSchId.Clear()
            End If
        End If
    End Sub


    Private Sub BtnPayment_Click(sender As System.Object, e As System.EventArgs) Handles BtnPayment.Click
        Dim frmPay As PayInv
        Dim zCode As String
        ' The user needs write access to AR maintenance; otherwise nothing happens.
        If ScrAccess(SysVar.AR_MAINTENANCE, "W") = False Then
            Exit Sub
        End If

        ' Column 14 of the current row is passed to PayInv as its code, and the same column feeds
        ' PrByCust in BtnPrList_Click.
        zCode = Me.DbGInv(Me.DbGInv.Bookmark, 14).ToString

        BtnSet(False)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        frmPay = New PayInv(zCode.ToString)
        frmPay.ShowDialog(Me)
        frmPay.Dispose()

        ' Requeries after the payment dialog so the amounts and totals in the grid show what
        ' PayInv changed.
        OpenDatabases()

        BtnSet(True)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub


    Private Sub BtnInvoice_Click(sender As System.Object, e As System.EventArgs) Handles BtnInvoice.Click
        Dim frmR As FrmInvoice
        Dim nCode As Long

        If DbGInv.Bookmark < 0 Then Exit Sub

        BtnSet(False)
        ' Saves the current invoice number before the editor opens, because OpenDatabases rebinds
        ' the grid and HighlightRec needs the number to find that row again.
        nCode = CLng(Val(Me.DbGInv(Me.DbGInv.Bookmark, 0)))
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        frmR = New FrmInvoice(nCode)
        frmR.ShowDialog(Me)
        frmR.Dispose()
        OpenDatabases()

        HighlightRec(nCode)

        BtnSet(True)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Circular search for nCode in column 0, starting after the current row. With 5 rows and
    ''' current row 3 it checks 4, 0, 1, 2 and stops at 3. When no row matches, the loop ends on the
    ''' starting row, so the position is unchanged.
    ''' </summary>
    Private Sub HighlightRec(nCode As Long)
        Dim nRows As Integer
        Dim nStop As Integer
        Dim nBegin As Integer

        nRows = Me.DbGInv.Splits(0).Rows.Count
        ' An empty grid would make the Mod below divide by zero, so the method returns first.
        If nRows = 0 Then Exit Sub
        nStop = Me.DbGInv.Row
        ' With a single row, (0 + 1) Mod 1 is 0, which equals nStop, so the loop does not run and
        ' the row stays as it was.
        nBegin = (nStop + 1) Mod nRows
        Do Until nBegin = nStop
            If CType(Me.DbGInv(nBegin, 0), Long) = nCode Then Exit Do
            nBegin = (nBegin + 1) Mod nRows
        Loop
        Me.DbGInv.Row = nBegin

    End Sub

    Private Sub BtnPrGrid_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrGrid.Click
        If DbGInv.Bookmark < 0 Then Exit Sub

        BtnSet(False)

        ' Landscape with 3-unit margins on every side, and bands filled to the page width, so the
        ' grid fits across the page; the grid's print preview then prints it as shown.
        DbGInv.PrintInfo.PageSettings.Landscape = True
        DbGInv.PrintInfo.PageSettings.Margins.Left = 3
        DbGInv.PrintInfo.PageSettings.Margins.Right = 3
        DbGInv.PrintInfo.PageSettings.Margins.Top = 3
        DbGInv.PrintInfo.PageSettings.Margins.Bottom = 3
        DbGInv.PrintInfo.FillAreaWidth = C1.Win.C1TrueDBGrid.PrintInfo.FillEmptyEnum.FillEmptyBands
        DbGInv.PrintInfo.PrintPreview()
        BtnSet(True)

    End Sub

    Private Sub BtnPrList_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrList.Click
        Dim frmR As PrByCust
        Dim sCust As String

        If DbGInv.Bookmark < 0 Then Exit Sub

        ' The customer code is read from column 14 before the access check; PrByCust is created
        ' only when ScrAccess allows "WV" on reports.
        sCust = Me.DbGInv(Me.DbGInv.Bookmark, 14).ToString
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") = False Then
            Exit Sub
        End If

        frmR = New PrByCust(sCust.ToString)
        BtnSet(False)
        frmR.ShowDialog(Me)
        frmR.Dispose()
        BtnSet(True)

    End Sub


    Private Sub TdbCell_DoubleClick(sender As System.Object, e As System.EventArgs) Handles TdbCell.DoubleClick
        LookCustCell()
    End Sub

    Private Sub TdbCell_GotFocus(sender As System.Object, e As System.EventArgs) Handles TdbCell.GotFocus
        If Me.TdbCell.Value.ToString.Trim.Length = 3 Then
            Me.TdbCell.SelectionStart = Me.TdbCell.Value.ToString.Trim.Length + 1
        End If
    End Sub

    Private Sub TdbCell_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TdbCell.KeyDown
        If (e.KeyCode = Keys.F5) Then
            e.Handled = True
            LookCustCell()
        End If
    End Sub

    Private Sub TdbCell_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TdbCell.Validating
        Dim sSearch As String
        Dim sSelect As String
        Dim zCell As String
        Dim dsRec As DataSet
        Dim cmd As VistaDBCommand
        Dim DAdp As VistaDBDataAdapter
        Dim lFound As Boolean
        Dim nCnt As Integer

        zCell = Me.TdbCell.Value.ToString.Trim
        ' Same threshold and width-14 handling as the phone box, but matched against CELLNO; a hit
        ' fills ID, name and phone and leaves the cell box as typed.
        If zCell.ToString.Length > 3 Then
            If zCell.ToString.Length < 14 Then
                zCell = FillInSpace(zCell.ToString, 14)
            End If
            dsRec = New DataSet
            sSelect = "CUST_ID, COMPANY, PHONE, CELLNO"
            sSearch = "SELECT " & sSelect.ToString & " FROM CUSTOMER WHERE CELLNO = " & PrepareStr(zCell.ToString)

            Try
                DAdp = New VistaDBDataAdapter
                cmd = New VistaDBCommand(sSearch.ToString, TConn)
                DAdp.SelectCommand = cmd
                DAdp.Fill(dsRec, "CUSTOMER")
                DAdp.Dispose()
            Catch myerror As Exception
                MsgBox(myerror.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                If Not dsRec.Tables.Contains("CUSTOMER") Then dsRec.Tables.Add("CUSTOMER")
            End Try

            lFound = False
            For nCnt = 0 To dsRec.Tables("CUSTOMER").Rows.Count - 1
                lFound = True
                Me.TxtSchId.Text = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("CUST_ID").ToString.Trim
                Me.TxtSchName.Text = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("COMPANY").ToString.Trim
                Me.TdbPhone.Value = dsRec.Tables("CUSTOMER").Rows(nCnt).Item("PHONE").ToString.Trim
            Next nCnt
            dsRec.Dispose()

            If lFound = False Then
                Me.TdbCell.EditMask = "(999) 999-9999"
                TdbCell.MaskInfo.SaveLiterals = False
                Me.TdbCell.Value = RetClientDefault("PHONE")
                MsgBox("Customer Cellular Number NOT on File. Press F5 or Double Click to Search/Browse Customers!", MsgBoxStyle.Critical, "Customer Cellular Number Validation")
            End If
        End If
    End Sub

    Private Sub ChkSortInv_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkSortInv.CheckedChanged
        ' The two sort boxes exclude each other: checking one unchecks the other, but both may be
        ' unchecked.
        If Me.ChkSortInv.Checked = True Then
            Me.ChkSortInvDate.Checked = False
        End If
    End Sub

    Private Sub ChkSortInvDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkSortInvDate.CheckedChanged
        If Me.ChkSortInvDate.Checked = True Then
            Me.ChkSortInv.Checked = False
        End If
    End Sub

    Private Sub DbGInv_FormatText(sender As System.Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInv.FormatText
        ' Column 16 shows a 1-based line number instead of its data, so grid row 0 displays 1.
        If e.ColIndex = 16 Then
            e.Value = e.Row + 1
        End If
    End Sub

    Private Sub DbGInv_FetchCellStyle(sender As System.Object, e As C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs) Handles DbGInv.FetchCellStyle
        ' Every column except the one named SELECT is locked, so only the selection checkbox can
        ' be edited in the grid.
        If e.Column.Name.ToString.Trim.ToUpper <> "SELECT" Then
            e.CellStyle.Locked = True
        End If
    End Sub


    Private Function SeeIfAnySelected() As Boolean
        Dim nCnt As Integer
        Dim lFound As Boolean

        lFound = False
        ' Returns True at the first checked row. Before returning it recalculates C1NTot through
        ' TotalSelection, so any caller that uses it as a check also refreshes the total.
        For nCnt = 0 To Me.DbGInv.Splits(0).Rows.Count - 1
            If Me.DbGInv(nCnt, 17).ToString.Trim.ToUpper = "TRUE" Then
                lFound = True
                Exit For
            End If
        Next nCnt
        TotalSelection()

        Return lFound
    End Function

    Private Sub BtnSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelectAll.Click
        Dim nCnt As Integer

        If Me.DbGInv.Splits(0).Rows.Count > 0 Then
            ' Inverts each row's mark rather than checking all rows: marks T, F, F become F, T, T,
            ' and running it twice restores the original selection.
            For nCnt = 0 To Me.DbGInv.Splits(0).Rows.Count - 1
                If Me.DbGInv(nCnt, 17).ToString.Trim.ToUpper = "TRUE" Then
                    Me.DbGInv(nCnt, 17) = False
                Else
                    Me.DbGInv(nCnt, 17) = True
                End If
            Next nCnt
        End If
        TotalSelection()
    End Sub

    Private Sub TotalSelection()
        Dim nCnt As Integer
        Dim nTot As Double

        nTot = 0
        ' Adds column 4 of every checked row into C1NTot; rows showing 120.50 and 30 give 150.5,
        ' and Val counts non-numeric text as 0.
        For nCnt = 0 To Me.DbGInv.Splits(0).Rows.Count - 1
            If Me.DbGInv(nCnt, 17).ToString.Trim.ToUpper = "TRUE" Then
                nTot = nTot + Val(Me.DbGInv(nCnt, 4).ToString())
            End If
        Next nCnt
        Me.C1NTot.Value = nTot
    End Sub

    Private Sub DbGInv_AfterColUpdate(sender As System.Object, e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DbGInv.AfterColUpdate
        ' Runs after each cell edit, so ticking or unticking a checkbox updates the highlighted
        ' total at once.
        TotalSelection()

    End Sub
End Class
