' Maintains accounts-payable invoices: a grid lists PAYABLE rows and an edit panel shows the
' selected row, read through the indexed table TAPTable by the PAYID in grid column index 9.
' OpenDatabases fills and binds the grid, and LoadPayableRec copies one record into the controls.
' BtnSet switches the form between browsing and editing, and BtnSave writes the controls back to
' the table. CalcTaxes recomputes taxes and totals whenever an amount field or tax checkbox
' changes, but only while lEditMode is set. The flags lNewRec, lEditMode, lAddErr and lFirstTime
' are shared form state, so the order in which handlers set them decides whether loading a record
' also recalculates it.
Option Compare Text
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports System.Math

Public Class Payable
    ''' <summary>
    ''' PAYID of the record shown in the edit panel, or 0 when no grid row is selected;
    ''' LoadPayableRec and BtnSave look the record up by this value.
    ''' </summary>
    Dim nPayId As Int64
    ''' <summary>
    ''' lNewRec marks an add in progress, lAddErr is set by vendor validation and blocks BtnSave,
    ''' and lEditMode lets CalcTaxes rewrite amounts.
    ''' </summary>
    Dim lNewRec, lAddErr, lEditMode As Boolean
    Dim dsPay As DataSet
    ''' <summary>
    ''' Set by MouseUp only when the click landed in the grid's data area, so a double-click on
    ''' headers or bars does not close the form.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set when a grid column is moved or resized; FormClosing then offers to save the layout.
    ''' </summary>
    Dim lColChg As Boolean
    Dim lGstOnLevy As Boolean
    Dim lPstOnLevy As Boolean
    ''' <summary>
    ''' Tax rates in force today, chosen by LoadTaxDefaultValues and applied by CalcTaxes as plain
    ''' multipliers, so a rate of 0.05 adds 5%.
    ''' </summary>
    Dim nGstPer, nPstPer As Double
    ''' <summary>
    ''' True while the grid is being bound or reloaded, so the grid's filter, sort and row-change
    ''' handlers skip reloading the panel.
    ''' </summary>
    Dim lFirstTime As Boolean
    ''' <summary>
    ''' Opened on PAYABLE in Payable_Load and closed in FormClosing; every Find, Insert and Put in
    ''' this form goes through it, so it must stay open for the form's lifetime.
    ''' </summary>
    Dim TAPTable As IVistaDBTable

    Private Sub LookVendor()
        ' iStrData is reset before the lookup dialog opens and read after an OK result, so the
        ' dialog is expected to leave the chosen vendor code there; on Cancel the text box keeps
        ' its value.
        iStrData = " "
        Dim obj1 As New LookVend(TxtVendor.Text.ToString())
        If obj1.ShowDialog() = DialogResult.OK Then
            TxtVendor.Text = iStrData.ToString()
        End If
        obj1.Dispose()
    End Sub
    Private Sub LookSchVendor()
        ' Same lookup as LookVendor, but the chosen code goes into the search box rather than the
        ' record being edited.
        iStrData = " "
        Dim obj1 As New LookVend(TxtSchVendor.Text.ToString())
        If obj1.ShowDialog() = DialogResult.OK Then
            TxtSchVendor.Text = iStrData.ToString()
        End If
        obj1.Dispose()
    End Sub
    Private Sub LoadTaxDefaultValues()
        Dim dsTax As DataSet
        Dim cTemp As String
        Dim lTrySQL As Boolean
        Dim iLoop As Int32

        ' Rates and levy flags start at zero and False, so if SYSVALUE yields no rows the form
        ' computes no tax at all.
        nGstPer = 0.0
        nPstPer = 0.0
        lGstOnLevy = False
        lPstOnLevy = False
        lTrySQL = True
        dsTax = New DataSet
        cTemp = "SELECT GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, GSTONLEVY, PSTONLEVY FROM SYSVALUE"
        ' Retries the query until it succeeds or the user picks Cancel; on Cancel an empty
        ' SYSVALUE table is added so the loop below runs zero times.
        Do While lTrySQL
            Try
                Dim AdapO As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(cTemp.ToString(), TConn)
                }
                AdapO.Fill(dsTax, "SYSVALUE")
                lTrySQL = False
                AdapO.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTrySQL = False
                    If Not dsTax.Tables.Contains("SYSVALUE") Then dsTax.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop
        ' Every row is read in turn, so with more than one row the values from the last row win.
        For iLoop = 0 To dsTax.Tables("SYSVALUE").Rows.Count - 1
            ' A null effective date means the current rate always applies. Otherwise today is
            ' compared with the date: if GSTDATE is later than today, OLDGSTRATE is still used,
            ' and from that day on GSTRATE is used.
            If IsDBNull(dsTax.Tables("SYSVALUE").Rows(iLoop).Item("GSTDATE")) Then
                nGstPer = dsTax.Tables("SYSVALUE").Rows(iLoop).Item("GSTRATE")
            Else
                If Now().Date >= CType(dsTax.Tables("SYSVALUE").Rows(iLoop).Item("GSTDATE"), Date).Date Then
                    nGstPer = dsTax.Tables("SYSVALUE").Rows(iLoop).Item("GSTRATE")
                Else
                    nGstPer = dsTax.Tables("SYSVALUE").Rows(iLoop).Item("OLDGSTRATE")
                End If
            End If
            ' PST follows the same rule as GST, using its own effective date and old rate.
            If IsDBNull(dsTax.Tables("SYSVALUE").Rows(iLoop).Item("PSTDATE")) Then
                nPstPer = dsTax.Tables("SYSVALUE").Rows(iLoop).Item("PSTRATE")
            Else
                If Now().Date >= CType(dsTax.Tables("SYSVALUE").Rows(iLoop).Item("PSTDATE"), Date).Date Then
                    nPstPer = dsTax.Tables("SYSVALUE").Rows(iLoop).Item("PSTRATE")
                Else
                    nPstPer = dsTax.Tables("SYSVALUE").Rows(iLoop).Item("OLDPSTRATE")
                End If
            End If
            lGstOnLevy = dsTax.Tables("SYSVALUE").Rows(iLoop).Item("GSTONLEVY")
            lPstOnLevy = dsTax.Tables("SYSVALUE").Rows(iLoop).Item("PSTONLEVY")
        Next iLoop
        dsTax.Dispose()
    End Sub
    Private Sub CalcTaxes()
        Dim nLine As Double
        Dim nGstAmt As Double
        Dim nPstAmt As Double
        Dim nLevy As Double
        Dim nLineTot As Double
        Dim cMess As String

        ' Nothing is recalculated outside edit mode, so loading a record, and the checkbox events
        ' that loading raises, leave the stored amounts as they are.
        If lEditMode Then
            nLevy = CType(C1NLevy.Value, Double)
            nLine = CType(C1NAmount.Value, Double)
            ' Tax is based on amount less discount. Example: amount 100, discount 10 gives a line
            ' base of 90.
            nLine = nLine - C1NDisCount.Value
            nGstAmt = CType(C1NGST.Value, Double)
            nPstAmt = CType(C1NPst.Value, Double)
            ' An unchecked Charge box forces the tax to 0. A checked ChkCalcTax keeps whatever tax
            ' was typed in, while totals are still rebuilt from it below.
            If ChkChgGst.Checked Then
                If Not ChkCalcTax.Checked Then
                    ' Example: a base of 90 at rate 0.05 gives 4.50, and with lGstOnLevy and a
                    ' levy of 5 another 0.25 is added, for 4.75.
                    nGstAmt = (nLine * nGstPer)
                    If lGstOnLevy Then
                        nGstAmt = nGstAmt + (nLevy * nGstPer)
                    End If
                End If
            Else
                nGstAmt = 0.0
            End If
            If ChkChgPst.Checked Then
                If Not ChkCalcTax.Checked Then
                    nPstAmt = (nLine * nPstPer)
                    If lPstOnLevy Then
                        nPstAmt = nPstAmt + (nLevy * nPstPer)
                    End If
                End If
            Else
                nPstAmt = 0.0
            End If
            ' Taxes are rounded to cents before they are summed, so the subtotal always equals the
            ' sum of the amounts displayed.
            nGstAmt = Math.Round(nGstAmt, 2)
            nPstAmt = Math.Round(nPstAmt, 2)
            ' Continuing the example with PST off: the subtotal is 90 + 4.75 + 0 + 5 = 99.75. With
            ' freight of 10 the total is 109.75, and freight and other amounts carry no tax.
            nLineTot = nLine + nGstAmt + nPstAmt + nLevy
            C1NSubTot.Value = Math.Round(nLineTot, 2)
            C1NTotal.Value = Math.Round(nLineTot + C1NFreight.Value + C1NOtherAmt.Value, 2)
            C1NPst.Value = nPstAmt
            C1NGST.Value = nGstAmt
            ' Outstanding is reset to the full total, since payments block editing of the invoice
            ' (BtnEdit refuses records that have PAYDET rows).
            C1NOutStand.Value = C1NTotal.Value
            ' The taxable label shows base plus levy, 95.00 in the example, which matches what
            ' LoadPayableRec shows for a stored record.
            nLineTot = nLine + nLevy
            cMess = Format(nLineTot, "$##,###,##0.00")
            LblTaxable.Text = cMess
        End If
    End Sub
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim lTrySql As Boolean
        Dim cTemp, cFieldList As String
        Dim cWhere As String

        cWhere = ""
        lTrySql = True
        ' PAYID is the tenth field in this list, which is why every handler reads it from grid
        ' column index 9; reordering this list breaks those reads.
        cFieldList = "VENDOR, " &
            "INVOICENUM, " &
            "INVDATE, " &
            "STATUS, " &
            "TOTAL, " &
            "DESCRIPT, " &
            "APCODE, " &
            "OUTSTAND, " &
            "DETAILREC, " &
            "PAYID"
        ' Callers pass " " to mean no search, which trims to empty and selects all rows. A
        ' non-empty search is uppercased and gets "%" appended, so it matches as a prefix.
        ' Example: "ab" becomes "AB%".
        cSearch = cSearch.ToString().Trim().ToUpper()
        ' When ChkPaid is checked, only rows whose STATUS is the literal 'DUE ' are listed;
        ' otherwise all statuses are listed.
        If ChkPaid.Checked Then
            If cSearch.ToString().Length > 0 Then
                cSearch = cSearch.ToString() & "%"
                If cWhich = "VENDOR" Then
                    cWhere = "Select " & cFieldList.ToString &
                        " FROM PAYABLE" &
                        " WHERE PAYABLE.STATUS = 'DUE '" &
                        " AND VENDOR LIKE @Search ORDER BY VENDOR"
                End If
                If cWhich = "INVOICE" Then
                    cWhere = "SELECT " & cFieldList.ToString &
                        " FROM PAYABLE" &
                        " WHERE PAYABLE.STATUS = 'DUE '" &
                        " AND INVOICENUM LIKE @Search ORDER BY INVOICENUM"
                End If
            Else
                cWhere = "SELECT " & cFieldList.ToString &
                    " FROM PAYABLE" &
                    " WHERE PAYABLE.STATUS = 'DUE '" &
                    " ORDER BY VENDOR"
            End If
        Else
            ' VENDOR searches sort by vendor and INVOICE searches sort by invoice number. An
            ' unsearched list is always sorted by vendor.
            If cSearch.ToString().Length > 0 Then
                cSearch = cSearch.ToString() & "%"
                If cWhich = "VENDOR" Then
                    cWhere = "SELECT " & cFieldList.ToString &
                        " FROM PAYABLE" &
                        " WHERE VENDOR LIKE @Search ORDER BY VENDOR"
                End If
                If cWhich = "INVOICE" Then
                    cWhere = "SELECT " & cFieldList.ToString &
                        " FROM PAYABLE" &
                        " WHERE INVOICENUM LIKE @Search ORDER BY INVOICENUM"
                End If
            Else
                cWhere = "SELECT " & cFieldList.ToString &
                    " FROM PAYABLE ORDER BY VENDOR"
            End If
        End If

        cTemp = cWhere.ToString()
        Do While lTrySql
            Try
                Dim AdapO As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(cTemp.ToString(), TConn)
                }
                ' The @Search parameter is added only when the query contains it, that is, only
                ' for a non-empty search.
                If cSearch.ToString().Length > 0 Then
                    AdapO.SelectCommand.Parameters.AddWithValue("@Search", cSearch.ToString())
                End If
                ' Each attempt builds a new DataSet and rebinds the grid, so the grid's row
                ' positions and Bookmark refer to the new result afterwards.
                dsPay = New DataSet
                AdapO.Fill(dsPay, "PAYABLE")
                DbGPayable.SetDataBinding(dsPay, "PAYABLE", True)
                lTrySql = False
                AdapO.Dispose()
            Catch ex As Exception
                ' Retry re-runs the same query. Cancel leaves dsPay and the grid as the last
                ' successful load left them.
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTrySql = False
                End If
            End Try
        Loop
    End Sub
    Private Sub LoadPayableRec()
        Dim cTemp As String

        ' Captions for the tax checkboxes and labels are refreshed on every load. GST text uses
        ' today's date here and is replaced below by the text for the invoice's own date.
        If iPstText.ToString().Trim().Length > 0 Then
            ChkChgPst.Text = "Charge " & iPstText.ToString()
            LblPst.Text = iPstText.ToString().Trim() & ":"
        End If
        If iGstText.ToString().Trim().Length > 0 Then
            ChkChgGst.Text = "Charge " & GetTaxText("GST", Now().Date).ToString().Trim()
            LblGst.Text = GetTaxText("GST", Now().Date).ToString().Trim() & ":"
        End If
        LblDecal.Visible = False
        LblVendor.ResetText()
        LblTaxable.ResetText()
        LblStatus.Text = "DUE"
        LblChg.Text = "Updated on:"
        ' A new record starts blank, with GST charged, PST not charged, an invoice date of today
        ' and a due date 30 days later; the method then exits without touching TAPTable.
        If lNewRec Then
            C1NOutStand.Value = 0
            C1NAmount.Value = 0
            C1NSubTot.Value = 0
            C1NFreight.Value = 0
            C1NOtherAmt.Value = 0
            C1NPst.Value = 0
            C1NTotal.Value = 0
            C1NDisCount.Value = 0
            C1NGST.Value = 0
            C1NLevy.Value = 0
            TxtDescript.Text = ""
            TxtVendor.Text = ""
            TxtInvoiceNum.Text = ""
            ChkChgPst.Checked = False
            ChkChgGst.Checked = True
            ChkCalcTax.Checked = False
            C1DInvDate.Value = Now().Date
            C1DDueDate.Value = DateAdd(DateInterval.Day, 30, Now().Date)
            ' The default AP code is chosen by client name. Otherwise an exact "PARTS" entry is
            ' used, and failing that the first code in the list if there is one.
            If Mid(iClientName.ToString().Trim(), 1, 3) = "IXDEVAN" Then
                C1CApCode.SelectedIndex = C1CApCode.FindString("INSPECTION")
            Else
                If C1CApCode.FindStringExact("PARTS") >= 0 Then
                    C1CApCode.SelectedIndex = C1CApCode.FindStringExact("PARTS")
                Else
                    If C1CApCode.ListCount > 0 Then
                        C1CApCode.SelectedIndex = 0
                    End If
                End If
            End If
            Exit Sub
        End If
        ' The record is looked up by PAYID through the PAYABLE_PAYID index. When no row matches,
        ' for example nPayId = 0, the else branch clears the panel.
        If TAPTable.Find("PAYID:" & nPayId, "PAYABLE_PAYID", False, False) Then
            TxtDescript.Text = GetStrData(TAPTable, "Descript").ToString().Trim()
            TxtVendor.Text = GetStrData(TAPTable, "Vendor").ToString().Trim()
            If TAPTable.Get("InvDate").IsNull Then
                C1DInvDate.ValueIsDbNull = True
            Else
                C1DInvDate.Value = TAPTable.Get("InvDate").Value
                ' GST captions use the tax wording GetTaxText returns for the invoice date, not
                ' for today.
                If iGstText.ToString().Trim().Length > 0 Then
                    ChkChgGst.Text = "Charge " & GetTaxText("GST", TAPTable.Get("InvDate").Value).ToString().Trim()
                    LblGst.Text = GetTaxText("GST", TAPTable.Get("InvDate").Value).ToString().Trim() & ":"
                End If
            End If
            If TAPTable.Get("DueDate").IsNull Then
                C1DDueDate.ValueIsDbNull = True
            Else
                C1DDueDate.Value = TAPTable.Get("DueDate").Value
            End If
            If GetStrData(TAPTable, "Decal").ToString().Trim().Length > 0 Then
                LblDecal.Visible = True
                LblDecal.ResetText()
                LblDecal.Text = "Decal: " & GetStrData(TAPTable, "Decal").ToString().Trim()
            End If
            TxtInvoiceNum.Text = GetStrData(TAPTable, "InvoiceNum").ToString().Trim()
            C1NAmount.Value = GetDoubleData(TAPTable, "Amount")
            C1NSubTot.Value = GetDoubleData(TAPTable, "SubTot")
            C1NFreight.Value = GetDoubleData(TAPTable, "Freight")
            C1NTotal.Value = GetDoubleData(TAPTable, "Total")
            C1NOtherAmt.Value = GetDoubleData(TAPTable, "OtherAmt")
            C1NOutStand.Value = GetDoubleData(TAPTable, "Outstand")
            C1NDisCount.Value = GetDoubleData(TAPTable, "Discount")
            C1NGST.Value = GetDoubleData(TAPTable, "Gst")
            C1NPst.Value = GetDoubleData(TAPTable, "Pst")
            C1NLevy.Value = GetDoubleData(TAPTable, "Levy")
            ' The taxable label here is amount + levy - discount, the same figure CalcTaxes shows.
            ' Example: 100 + 5 - 10 = 95.00.
            Dim nLineSub As Double
            nLineSub = GetDoubleData(TAPTable, "Amount")
            nLineSub = nLineSub + GetDoubleData(TAPTable, "Levy")
            nLineSub = nLineSub - GetDoubleData(TAPTable, "Discount")
            cTemp = Format(nLineSub, "$##,###,##0.00")
            LblTaxable.Text = cTemp
            ' FindString matches the stored AP code against the start of the combo entries, which
            ' are listed as "code;description".
            C1CApCode.SelectedIndex = C1CApCode.FindString(GetStrData(TAPTable, "ApCode").ToString().Trim())
            ChkChgGst.Checked = GetBooleanData(TAPTable, "ChgGst")
            ChkChgPst.Checked = GetBooleanData(TAPTable, "ChgPst")
            ChkCalcTax.Checked = GetBooleanData(TAPTable, "CalcTax")
            LblStatus.Text = GetStrData(TAPTable, "Status").ToString().Trim()
            ' The vendor code goes through FillInSpace with width 20 before the name lookup, the
            ' same form used by the vendor and invoice validations.
            cTemp = GetStrData(TAPTable, "Vendor").ToString().Trim()
            cTemp = FillInSpace(cTemp.ToString(), 20)
            LblVendor.Text = ReturnNameOrDecription("VENDOR", "VENDOR", cTemp.ToString(), "NAME", "").ToString().Trim()
            LblChg.ResetText()
            ' The "Updated on:" caption is reset first, then the user id and change timestamp are
            ' appended when present.
            If GetStrData(TAPTable, "UserId").ToString().Trim().Length > 0 Then
                LblChg.Text = LblChg.Text.ToString().Trim() & "  " & GetStrData(TAPTable, "UserId").ToString().Trim()
            End If
            If Not TAPTable.Get("ChgDate").IsNull Then
                LblChg.Text = LblChg.Text.ToString().Trim() & "  " & Format(TAPTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
            End If
        Else
            C1NAmount.Value = 0
            C1NSubTot.Value = 0
            C1NTotal.Value = 0
            C1NFreight.Value = 0
            C1NPst.Value = 0
            C1NOtherAmt.Value = 0
            C1NOutStand.Value = 0
            C1NDisCount.Value = 0
            C1NGST.Value = 0
            C1NLevy.Value = 0
            TxtDescript.Clear()
            TxtVendor.Clear()
            ' When no record is found, both tax boxes are left checked, unlike a new record, where
            ' PST starts unchecked.
            ChkChgPst.Checked = True
            ChkChgGst.Checked = True
            ChkCalcTax.Checked = False
            If C1CApCode.ListCount > 0 Then
                C1CApCode.SelectedIndex = 0
            End If
            TxtInvoiceNum.Text = ""
            C1DInvDate.ValueIsDbNull = True
            C1DDueDate.ValueIsDbNull = True
        End If
    End Sub
    ''' <summary>
    ''' True switches to editing: navigation buttons, grid and search boxes are disabled, and Save,
    ''' Cancel and the entry fields are enabled. False switches back to browsing.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        BtnExit.Enabled = Not lSet
        BtnBrowse.Enabled = Not lSet
        BtnPay.Enabled = Not lSet
        BtnDetail.Enabled = Not lSet
        DbGPayable.Enabled = Not lSet
        TxtSchVendor.Enabled = Not lSet
        TxtSchInvoiceNum.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtDescript.Enabled = lSet
        C1NAmount.Enabled = lSet
        C1NDisCount.Enabled = lSet
        C1NSubTot.Enabled = lSet
        C1NFreight.Enabled = lSet
        C1NTotal.Enabled = lSet
        C1NOtherAmt.Enabled = lSet
        ' Outstanding is never editable here; CalcTaxes sets it, and payment screens are the only
        ' other place it can change.
        C1NOutStand.Enabled = False
        C1NGST.Enabled = lSet
        C1NPst.Enabled = lSet
        C1NLevy.Enabled = lSet
        TxtVendor.Enabled = lSet
        TxtInvoiceNum.Enabled = lSet
        C1CApCode.Enabled = lSet
        C1DInvDate.Enabled = lSet
        C1DDueDate.Enabled = lSet
        ' The tax checkboxes are re-enabled in both modes because BtnEdit disables them for
        ' records backed by detail lines, and this undoes that.
        ChkCalcTax.Enabled = True
        ChkChgGst.Enabled = True
        ChkChgPst.Enabled = True
    End Sub
    Private Sub LoadApCode()
        Dim dsApTp As DataSet
        Dim lTrySQL As Boolean
        Dim iLoop As Int32
        Dim cTemp As String

        ' The AP code combo shows two columns, and each item is added as "code;description" in
        ' APCODE order.
        C1CApCode.AddItemTitles("CODE;PAYABLES TYPE")
        lTrySQL = True
        dsApTp = New DataSet
        Do While lTrySQL
            Try
                Dim AdapO As New VistaDBDataAdapter
                AdapO.SelectCommand = New VistaDBCommand("SELECT * FROM APTYPE ORDER BY APCODE", TConn)
                AdapO.Fill(dsApTp, "APTYPE")
                lTrySQL = False
                AdapO.Dispose()
            Catch ex As Exception
                ' On Cancel an empty APTYPE table is added, so the combo is left with titles but
                ' no items.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/P Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTrySQL = False
                    If Not dsApTp.Tables.Contains("APTYPE") Then dsApTp.Tables.Add("APTYPE")
                End If
            End Try
        Loop
        For iLoop = 0 To dsApTp.Tables("APTYPE").Rows.Count - 1
            cTemp = dsApTp.Tables("APTYPE").Rows(iLoop).Item("APCODE").ToString() &
                ";" &
                dsApTp.Tables("APTYPE").Rows(iLoop).Item("DESCRIPT").ToString()
            C1CApCode.AddItem(cTemp)
        Next iLoop
        dsApTp.Dispose()
    End Sub
    Private Sub Payable_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is saved only when a column was moved or resized in this session and the user
        ' agrees.
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGPayable.SaveLayout(ReturnUserDataPath().ToString() & "PAYABLE.TXT")
                SaveGridLayOut("PAYABLE")
            End If
        End If
        dsPay.Dispose()
        lDClick = False
        lColChg = False
        nPayId = 0
        lNewRec = False
        lAddErr = False
        lEditMode = False
        ' TAPTable is closed here, so no other handler may use it once the form is closing.
        TAPTable.Close()
        TAPTable.Dispose()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' KeyPreview is on, so Enter anywhere on the form but the grid moves focus to the next control, as Tab
    ''' does.
    ''' </summary>
    Private Sub Payable_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGPayable.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub Payable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The table must be open before LoadPayableRec, BtnSave or any other Find runs.
        TAPTable = OpenOneFile("PAYABLE")
        ' lFirstTime stays True until the end of Load so that grid events raised while the layout
        ' loads, rows bind and the filter bar appears do not reload the panel too early.
        lFirstTime = True
        ToolTip.SetToolTip(C1NAmount, "Enter Amount before taxes.")
        ToolTip.SetToolTip(BtnAdd, "Add New Payable Invoice")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Payable Invoice")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Payable Invoice Record")
        ToolTip.SetToolTip(BtnDetail, "Payable Invoices Details")
        ToolTip.SetToolTip(BtnPay, "Enter Payment against Invoice displayed (Selected)")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Payables Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Payables Records in the Grid")
        ToolTip.SetToolTip(TxtDescript, "Enter Payables Invoice Detail Description")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code. Press F5 or Double Click to Browse Vendor Code Table")
        ToolTip.SetToolTip(C1NLevy, "Enter Environment Handling Fee / Levy")
        ToolTip.SetToolTip(C1NDisCount, "Enter Discount given on this invoice")
        ToolTip.SetToolTip(C1NSubTot, "Sub-Total - System calculates Amount plus taxes")
        ToolTip.SetToolTip(C1NFreight, "Enter Freight Charges not subject to taxes.")
        ToolTip.SetToolTip(C1NOtherAmt, "Enter Other Amount not subject to taxes.")
        ToolTip.SetToolTip(C1NTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NPst, "Calculated " & iPstText.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & GetTaxText("GST", Now().Date).ToString().Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " & GetTaxText("GST", Now().Date).ToString().Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & iPstText.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(ChkCalcTax, "Check to calculate taxes manually")
        ToolTip.SetToolTip(C1DInvDate, "Enter Payables Invoice Date")
        ToolTip.SetToolTip(C1DDueDate, "Enter Payables Invoice Due Date")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Payables Invoice Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")
        nPayId = 0
        lDClick = False
        lNewRec = False
        lAddErr = False
        lColChg = False
        lEditMode = False
        ' Tax rates are loaded before anything that could call CalcTaxes, and AP codes before
        ' LoadPayableRec selects one.
        LoadTaxDefaultValues()
        LoadApCode()
        BtnSet(False)
        If ExistGridLayout("PAYABLE") Then
            DbGPayable.LoadLayout(ReturnUserDataPath().ToString() & "PAYABLE.txt")
        End If
        OpenDatabases(" ", "VENDOR")
        ' A Bookmark below 0 means the grid has no current row, so the panel is shown empty.
        If DbGPayable.Bookmark < 0 Then
            nPayId = 0
            LoadPayableRec()
        Else
            ' Every handler reads the PAYID from column index 9 of the grid row, so that index
            ' must stay in step with the grid's columns.
            nPayId = Val(DbGPayable.Item(DbGPayable.Bookmark, 9))
            LoadPayableRec()
        End If
        DbGPayable.FilterBar = True
        SetFilterEscapeChar(DbGPayable)
        Cursor.Current = Cursors.Default
        lFirstTime = False
    End Sub
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' Access is checked before anything changes, so a refused user leaves the form in browse
        ' mode.
        If Not ScrAccess(SysVar.AP_MAINTENANCE, "W") Then
            Exit Sub
        End If
        BtnSet(True)
        lNewRec = True
        lAddErr = False
        ' lEditMode is set before LoadPayableRec so that the default checkbox changes run
        ' CalcTaxes on the zeroed amounts.
        lEditMode = True
        LoadPayableRec()
        TxtVendor.Focus()
    End Sub
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ", "VENDOR")
    End Sub
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Reloading nPayId's record discards unsaved edits. After a cancelled add, nPayId still
        ' holds the record shown before the add.
        lNewRec = False
        lEditMode = False
        TxtSchVendor.Clear()
        TxtSchInvoiceNum.Clear()
        LoadPayableRec()
        BtnSet(False)
    End Sub
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        Dim cTemp As String
        Dim nDelId As Long

        ' The order is: a current row must exist, the user must have write access, and the user
        ' must confirm.
        lNewRec = False
        If DbGPayable.Bookmark < 0 Then
            Exit Sub
        End If
        If Not ScrAccess(SysVar.AP_MAINTENANCE, "W") Then
            Exit Sub
        End If
        If MsgBox("Delete Payable Invoice Selected?", MsgBoxStyle.YesNo, "Delete Payable Invoice Record") = MsgBoxResult.Yes Then
            nDelId = Val(DbGPayable.Item(DbGPayable.Bookmark, 9).ToString())
            ' Invoices with payments (PAYDET rows) cannot be deleted. A link from a purchase order
            ' can be cleared if the user agrees.
            If CheckIfRecordExistsInt64("PAYDET", "PAYID", nDelId) Then
                MsgBox("Payment entered on Payable Invoice. Cannot Delete until Payment is removed from file.", MsgBoxStyle.Critical, "Delete Payable Invoice Record")
                Exit Sub
            End If
            If CheckIfRecordExistsInt64("PO", "PAYID", nDelId) Then
                If MsgBox("Payable linked to Purchase Order (P/O) record! Link to P/O will be removed if you proceed.  Proceed?", MsgBoxStyle.YesNo, "Remove Payable record") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' PO links are set to 0 before the payable is deleted. If that update fails, the
            ' method exits and nothing is deleted.
            cTemp = "UPDATE PO SET PAYID = 0 WHERE PAYID = " & nDelId
            Try
                Dim ApUpdt As New VistaDBDataAdapter With {
                    .UpdateCommand = New VistaDBCommand(cTemp.ToString(), TConn)
                }
                ApUpdt.UpdateCommand.ExecuteNonQuery()
                ApUpdt.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "P/O Database Connection - SQL Error")
                Exit Sub
            End Try
            ' The header row is removed first, then its detail lines keyed by PAYABLEID.
            DeleteInt64RecordFromTable("PAYABLE", "PAYID", nDelId)
            DeleteInt64RecordFromTable("PAYABLEDET", "PAYABLEID", nDelId)
            ' The grid is reloaded unfiltered and the panel shows whichever row is current
            ' afterwards.
            OpenDatabases(" ", "VENDOR")
            If DbGPayable.Bookmark < 0 Then
                nPayId = 0
                LoadPayableRec()
            Else
                nPayId = Val(DbGPayable.Item(DbGPayable.Bookmark, 9))
                LoadPayableRec()
            End If
            MsgBox("Payable Invoice Record Deleted!", MsgBoxStyle.Critical, "Delete Payable Invoice Record")
        End If
        BtnSet(False)
    End Sub
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If DbGPayable.Bookmark < 0 Then
            Exit Sub
        End If
        nPayId = Val(DbGPayable.Item(DbGPayable.Bookmark, 9).ToString())
        ' Invoices that already have payments cannot be edited at all.
        If CheckIfRecordExistsInt64("PAYDET", "PAYID", nPayId) Then
            MsgBox("Cannot Edit Payable Invoice. Payment against Invoice on File.", MsgBoxStyle.Critical, "Edit Payable Invoice")
            Exit Sub
        End If
        If Not ScrAccess(SysVar.AP_MAINTENANCE, "W") Then
            Exit Sub
        End If
        lNewRec = False
        lAddErr = False
        ' lEditMode is kept False while the record loads so that setting its checkboxes does not
        ' recalculate its stored amounts.
        lEditMode = False
        LoadPayableRec()
        BtnSet(True)
        If TAPTable.Find("PAYID:" & nPayId, "PAYABLE_PAYID", False, False) Then
            ' For invoices built from detail lines (DetailRec), amounts and tax controls are
            ' locked and lEditMode stays False, so only vendor, invoice number, description, AP
            ' code and dates can change.
            If GetBooleanData(TAPTable, "DetailRec") Then
                C1NAmount.Enabled = False
                C1NLevy.Enabled = False
                C1NSubTot.Enabled = False
                C1NFreight.Enabled = False
                C1NTotal.Enabled = False
                C1NOtherAmt.Enabled = False
                C1NOutStand.Enabled = False
                C1NDisCount.Enabled = False
                C1NGST.Enabled = False
                C1NPst.Enabled = False
                ChkCalcTax.Enabled = False
                ChkChgGst.Enabled = False
                ChkChgPst.Enabled = False
            Else
                lEditMode = True
            End If
            TxtVendor.Focus()
        End If
    End Sub
    Private Sub BtnDetail_Click(sender As Object, e As EventArgs) Handles BtnDetail.Click
        If DbGPayable.Bookmark < 0 Then
            Exit Sub
        End If
        ' The detail screen opens as VIEW when payments exist and as EDIT otherwise. Access "WV"
        ' is checked only after the mode is chosen.
        nPayId = Val(Str(DbGPayable.Item(DbGPayable.Bookmark, 9).ToString()).Trim())
        Dim nHighPayId As Long
        nHighPayId = nPayId
        Dim cMode As String
        cMode = "EDIT"
        If CheckIfRecordExistsInt64("PAYDET", "PAYID", nPayId) Then
            cMode = "VIEW"
        End If
        If Not ScrAccess(SysVar.AP_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Dim obj1 As New PayableDet(nPayId, cMode.ToString())
        ' Only an OK result refreshes the grid, reselects the same PAYID and reloads the panel
        ' from nPayId.
        If obj1.ShowDialog(Me) = DialogResult.OK Then
            OpenDatabases(" ", "VENDOR")
            HighlightRec(nHighPayId)
            LoadPayableRec()
        End If
        obj1.Dispose()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
        Exit Sub
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim nHighPayId As Long

        ' lAddErr comes from TxtVendor_Validating, so a blank or unknown vendor blocks saving.
        If lAddErr Then
            MsgBox("Please Enter Vendor Code.  Error in Vendor Code Validation", MsgBoxStyle.Critical, "Vendor Code Required")
            Exit Sub
        End If
        If TxtInvoiceNum.Text.ToString().Trim().Length = 0 Then
            MsgBox("Vendor Invoice Number Required", MsgBoxStyle.Critical, "Vendor Invoice Number Required")
            Exit Sub
        End If
        nHighPayId = nPayId
        ' A new record gets the next PAYID, starts as DUE with no purchase order and no detail
        ' lines, and nPayId takes the new id.
        If lNewRec Then
            nHighPayId = ReturnNextInt64Id("PAYABLE", "PAYID")
            TAPTable.Insert()
            TAPTable.PutInt64("PayId", nHighPayId)
            TAPTable.PutInt64("PONum", 0)
            TAPTable.PutString("Status", "DUE")
            TAPTable.PutBoolean("DetailRec", False)
            nPayId = nHighPayId
        Else
            ' An existing record must be found again and locked before it is changed; either
            ' failure abandons the save with the same message.
            If Not TAPTable.Find("PAYID:" & nPayId, "PAYABLE_PAYID", False, False) Then
                MsgBox("Payable Invoice Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Payable Invoice Record")
                Exit Sub
            End If
            If Not LockRecord(TAPTable, "Payable Record") Then
                MsgBox("Payable Invoice record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Payable Invoice Record")
                Exit Sub
            End If
        End If
        TAPTable.PutString("InvoiceNum", TxtInvoiceNum.Text.ToString().Trim())
        TAPTable.PutString("Vendor", TxtVendor.Text.ToString().Trim())
        TAPTable.PutString("Descript", TxtDescript.Text.ToString().Trim())
        TAPTable.PutDouble("Amount", CType(C1NAmount.Value, Double))
        TAPTable.PutDouble("Levy", CType(C1NLevy.Value, Double))
        TAPTable.PutDouble("Discount", CType(C1NDisCount.Value, Double))
        TAPTable.PutDouble("SubTot", CType(C1NSubTot.Value, Double))
        TAPTable.PutDouble("Freight", CType(C1NFreight.Value, Double))
        TAPTable.PutDouble("Total", CType(C1NTotal.Value, Double))
        TAPTable.PutDouble("Gst", CType(C1NGST.Value, Double))
        TAPTable.PutDouble("Pst", CType(C1NPst.Value, Double))
        TAPTable.PutDouble("OtherAmt", CType(C1NOtherAmt.Value, Double))
        TAPTable.PutDouble("Outstand", CType(C1NOutStand.Value, Double))
        TAPTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TAPTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        TAPTable.PutBoolean("CalcTax", ChkCalcTax.Checked)
        TAPTable.PutString("ApCode", C1CApCode.Text.ToString())
        ' An empty invoice date is saved as today, while an empty due date is saved as null.
        If Not C1DInvDate.ValueIsDbNull Then
            TAPTable.PutDateTime("InvDate", CType(C1DInvDate.Value, Date))
        Else
            TAPTable.PutDateTime("InvDate", Now().Date)
        End If
        If Not C1DDueDate.ValueIsDbNull Then
            TAPTable.PutDateTime("DueDate", CType(C1DDueDate.Value, Date))
        Else
            TAPTable.PutNull("DueDate")
        End If
        TAPTable.PutString("UserId", iUserId.ToString().Trim())
        TAPTable.PutDateTime("ChgDate", Now)
        ' Post writes the row, then the lock taken above (or the row inserted) is released by its
        ' row id.
        TAPTable.Post()
        TAPTable.Unlock(TAPTable.CurrentRow.RowId)
        ' When an AP code is chosen, every detail line of this payable takes the same AP code.
        If C1CApCode.Text.ToString().Trim().Length > 0 Then
            UpdatePayableDetailRecs(nPayId)
        End If
        BtnSet(False)
        lNewRec = False
        TxtSchVendor.Text = ""
        TxtSchInvoiceNum.Text = ""
        ' lFirstTime is raised while the grid is reloaded so its events do not reload the panel.
        ' HighlightRec then moves to the saved PAYID.
        lFirstTime = True
        OpenDatabases(" ", "VENDOR")
        lFirstTime = False
        lEditMode = False
        HighlightRec(nHighPayId)
    End Sub
    Private Sub UpdatePayableDetailRecs(ByVal nId As Long)
        Dim cApCode, cTemp As String

        ' The AP code is passed as a parameter, and the numeric id is joined into the SQL text. A
        ' failure is reported but does not undo the header save.
        cApCode = C1CApCode.Text.ToString()
        cTemp = "UPDATE PAYABLEDET SET APCODE = @ApCode WHERE PAYABLEID = " & nId
        Try
            Dim ApUpdt As New VistaDBDataAdapter
            ApUpdt.UpdateCommand = New VistaDBCommand(cTemp.ToString(), TConn)
            ApUpdt.UpdateCommand.Parameters.AddWithValue("@ApCode", cApCode.ToString())
            ApUpdt.UpdateCommand.ExecuteNonQuery()
            ApUpdt.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Payable Detail Database Connection - SQL Error")
        End Try
    End Sub
    Private Sub DbGPayable_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPayable.AfterFilter
        ' After a filter or sort, the panel follows the grid's new current row, or is cleared when
        ' there is none.
        If lFirstTime Then
            Exit Sub
        End If
        If DbGPayable.Bookmark < 0 Then
            nPayId = 0
            LoadPayableRec()
            Exit Sub
        End If
        nPayId = Val(DbGPayable.Item(DbGPayable.Bookmark, 9))
        LoadPayableRec()
    End Sub
    Private Sub DbGPayable_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGPayable.ColMove
        lColChg = True
    End Sub
    Private Sub DbGPayable_DoubleClick(sender As Object, e As EventArgs) Handles DbGPayable.DoubleClick
        ' The form closes only when the double-click followed a MouseUp inside the data area. The
        ' flag is always cleared afterwards.
        If lDClick Then
            BtnExit_Click(sender, e)
        End If
        lDClick = False
    End Sub
    Private Sub DbGPayable_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGPayable.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the grid acts like the Edit button, and the form-level KeyDown leaves Enter
            ' alone while the grid has focus.
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub
    Private Sub DbGPayable_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGPayable.MouseUp
        If DbGPayable.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub DbGPayable_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGPayable.RowColChange
        If lFirstTime Then
            Exit Sub
        End If
        Dim nLast, nCurr As Integer
        nLast = e.LastRow
        nCurr = DbGPayable.Row
        If DbGPayable.Bookmark < 0 Then
            nPayId = 0
            LoadPayableRec()
            Exit Sub
        End If
        ' A change of column only, where the row number is the same as before, does not reload the
        ' panel.
        If nCurr = nLast Then
            Exit Sub
        End If
        nPayId = Val(DbGPayable.Item(DbGPayable.Bookmark, 9))
        LoadPayableRec()
    End Sub
    Private Sub TxtSchVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtSchVendor.DoubleClick
        LookSchVendor()
    End Sub
    Private Sub TxtSchVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSchVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookSchVendor()
        End If
    End Sub
    Private Sub TxtSchVendor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchVendor.Validating
        Dim cTemp As String
        cTemp = TxtSchVendor.Text.ToString().Trim()
        ' An empty search box does nothing. A value clears the invoice search and reloads the grid
        ' filtered by vendor prefix.
        If Not cTemp.ToString().Length > 0 Then
            Exit Sub
        End If
        TxtSchInvoiceNum.Clear()
        OpenDatabases(cTemp.ToString(), "VENDOR")
    End Sub
    Private Sub TxtSchInvoiceNum_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchInvoiceNum.Validating
        Dim cTemp As String
        cTemp = TxtSchInvoiceNum.Text.ToString().Trim()
        If Not cTemp.ToString().Length > 0 Then
            Exit Sub
        End If
        ' Searching by invoice clears the vendor search box, so only one filter applies at a time.
        TxtSchVendor.Clear()
        OpenDatabases(cTemp.ToString(), "INVOICE")
    End Sub
    ''' <summary>
    ''' Selects the grid row whose PAYID equals nCode by scanning forward from the row after the
    ''' current one and wrapping around.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim iRow, iCount As Int32
        iCount = DbGPayable.Splits(0).Rows.Count
        If iCount <= 0 Then
            Exit Sub
        End If
        iRow = DbGPayable.Row
        Dim iLoop As Int32
        ' Example: with 5 rows and row 3 current, rows 4, 0, 1 and 2 are checked in that order. If
        ' none matches, the loop stops at 3 and the selection stays put. With a single row the
        ' loop never runs.
        iLoop = (iRow + 1) Mod iCount
        Do While iLoop <> iRow
            If CType(Val(DbGPayable.Item(iLoop, 9)), Long) = nCode Then
                Exit Do
            End If
            iLoop = (iLoop + 1) Mod iCount
        Loop
        DbGPayable.Row = iLoop
    End Sub
    Private Sub TxtVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub
    Private Sub TxtVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub
    Private Sub TxtVendor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim dsVend As DataSet
        Dim lFound As Boolean
        Dim cTemp, cFieldList, cWhere As String
        Dim iLoop As Int32

        ' The code is uppercased and passed through FillInSpace with width 20 before the
        ' exact-match lookup.
        cTemp = TxtVendor.Text.ToString().Trim().ToUpper()
        lAddErr = False
        If cTemp.ToString().Length > 0 Then
            cTemp = FillInSpace(cTemp.ToString(), 20)
            dsVend = New DataSet
            cFieldList = "VENDOR, NAME, CHGGST, CHGPST"
            cWhere = "SELECT " & cFieldList.ToString() &
                    " FROM VENDOR" &
                    " WHERE VENDOR = @Vendor"
            Try
                Dim AdapVend As New VistaDBDataAdapter
                AdapVend.SelectCommand = New VistaDBCommand(cWhere.ToString(), TConn)
                AdapVend.SelectCommand.Parameters.AddWithValue("@Vendor", cTemp.ToString())
                AdapVend.Fill(dsVend, "VENDOR")
                AdapVend.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Vendor Database Connection - SQL Error")
                ' On a query error an empty VENDOR table is added, so the code is then reported as
                ' not on file.
                If Not dsVend.Tables.Contains("VENDOR") Then dsVend.Tables.Add("VENDOR")
            End Try
            lFound = False
            For iLoop = 0 To dsVend.Tables("VENDOR").Rows.Count - 1
                lFound = True
                LblVendor.Text = dsVend.Tables("VENDOR").Rows(iLoop).Item("NAME").ToString().Trim()
                ' Only a new invoice takes the vendor's default tax flags; an existing invoice
                ' keeps its own.
                If lNewRec Then
                    ChkChgPst.Checked = dsVend.Tables("VENDOR").Rows(iLoop).Item("CHGPST")
                    ChkChgGst.Checked = dsVend.Tables("VENDOR").Rows(iLoop).Item("CHGGST")
                End If
            Next iLoop
            dsVend.Dispose()
            ' An unknown code is cleared and flags lAddErr; a blank code, handled below, also
            ' flags it.
            If Not lFound Then
                MsgBox("Vendor Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                lAddErr = True
                TxtVendor.Clear()
            End If
            Exit Sub
        End If
        lAddErr = True
        MsgBox("Blank Vendor Code. Enter valid Vendor Code", MsgBoxStyle.Critical, "Vendor Code Validation")
    End Sub
    Private Sub C1NAmount_Click(sender As Object, e As EventArgs) Handles C1NAmount.Click
        C1NAmount.SelectAll()
    End Sub
    Private Sub C1NAmount_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NAmount.Validating
        ' Each amount field recalculates on leaving it, though CalcTaxes changes nothing outside
        ' edit mode.
        CalcTaxes()
    End Sub
    Private Sub C1NFreight_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NFreight.Validating
        CalcTaxes()
    End Sub
    Private Sub C1NOtherAmt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOtherAmt.Validating
        CalcTaxes()
    End Sub
    Private Sub C1NPst_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NPst.Validating
        CalcTaxes()
    End Sub
    Private Sub C1NSubTot_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NSubTot.Validating
        CalcTaxes()
    End Sub
    Private Sub C1NTotal_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NTotal.Validating
        CalcTaxes()
    End Sub
    Private Sub C1NGST_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NGST.Validating
        CalcTaxes()
    End Sub
    Private Sub DbGPayable_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPayable.AfterSort
        If lFirstTime Then
            Exit Sub
        End If
        If DbGPayable.Bookmark < 0 Then
            nPayId = 0
            LoadPayableRec()
            Exit Sub
        End If
        nPayId = Val(DbGPayable.Item(DbGPayable.Bookmark, 9))
        LoadPayableRec()
    End Sub
    Private Sub TxtInvoiceNum_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtInvoiceNum.Validating
        Dim cVendCode, cInvNum As String
        cVendCode = TxtVendor.Text.ToString().Trim().ToUpper()
        cInvNum = TxtInvoiceNum.Text.ToString().Trim()
        ' The duplicate check runs only when both vendor and invoice number are present, each
        ' passed through FillInSpace with width 20.
        If Not (cVendCode.ToString().Trim().Length > 0 And cInvNum.ToString().Trim().Length > 0) Then
            Exit Sub
        End If
        cVendCode = FillInSpace(cVendCode.ToString(), 20)
        cInvNum = FillInSpace(cInvNum.ToString(), 20)
        If lNewRec Then
            ' A new record passes 0 as the PAYID, and an edit passes its own PAYID. A duplicate
            ' clears the invoice number, which BtnSave then rejects as blank.
            If CheckIPayableExists(cVendCode.ToString(), cInvNum.ToString(), 0) Then
                MsgBox("Duplicate Vendor Invoice Number!", MsgBoxStyle.Critical, "Vendor Invoice Number Validation")
                TxtInvoiceNum.Clear()
            End If
            Exit Sub
        End If
        If CheckIPayableExists(cVendCode.ToString(), cInvNum.ToString(), nPayId) Then
            MsgBox("Duplicate Vendor Invoice Number!", MsgBoxStyle.Critical, "Vendor Invoice Number Validation")
            TxtInvoiceNum.Clear()
        End If
    End Sub
    Private Sub BtnPay_Click(sender As Object, e As EventArgs) Handles BtnPay.Click
        Dim nHighPayId As Int64

        If DbGPayable.Bookmark < 0 Then
            Exit Sub
        End If
        nPayId = Val(DbGPayable.Item(DbGPayable.Bookmark, 9))
        If Not TAPTable.Find("PAYID:" & nPayId, "PAYABLE_PAYID", False, False) Then
            Exit Sub
        End If
        ' Payment is refused unless the record's status is DUE.
        If GetStrData(TAPTable, "Status").ToString().Trim().ToUpper() <> "DUE" Then
            MsgBox("Invoice Paid For. Cannot Enter Payment against Invoice.", MsgBoxStyle.Critical, "Pay Payable Invoice")
            Exit Sub
        End If
        If Not ScrAccess(SysVar.AP_MAINTENANCE, "W") Then
            Exit Sub
        End If
        nHighPayId = nPayId
        ' Buttons stay disabled while the payment dialog is open. An OK result reloads the grid
        ' and shows the same PAYID again.
        BtnSet(True)
        Dim obj1 As New PayOnePay(nPayId)
        If obj1.ShowDialog(Me) = DialogResult.OK Then
            OpenDatabases(" ", "VENDOR")
            HighlightRec(nHighPayId)
            nPayId = nHighPayId
            LoadPayableRec()
        End If
        obj1.Dispose()
        BtnSet(False)
    End Sub
    Private Sub DbGPayable_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGPayable.ColResize
        lColChg = True
    End Sub
    Private Sub ChkChgGst_CheckedChanged(sender As Object, e As EventArgs) Handles ChkChgGst.CheckedChanged
        CalcTaxes()
    End Sub
    Private Sub ChkChgPst_CheckedChanged(sender As Object, e As EventArgs) Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub
    Private Sub DbGPayable_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPayable.FormatText
        ' The displayed text of column index 9 is replaced by the 1-based row position.
        If e.ColIndex = 9 Then
            e.Value = e.Row + 1
        End If
    End Sub
    Private Sub C1NLevy_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NLevy.Validating
        CalcTaxes()
    End Sub
    Private Sub C1NDisCount_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NDisCount.Validating
        CalcTaxes()
    End Sub
End Class
