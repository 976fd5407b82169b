' Lets the user view, add, edit and delete the service call (labour) lines of one invoice, with
' per-line GST and PST. On load, CheckPstStat reads the invoice date and its PST flag, and
' LoadTaxDefaultValues then picks the tax rates for that date. OpenDatabases fills the grid, and
' LoadInvCallRec shows the selected line by reading it again through the TCALLTable handle.
' Editing goes through BtnSet, CalcTaxes and BtnSave, which writes the row, re-totals the invoice
' through PostTots, and re-highlights the saved line. The field nInvCallId is the id of the
' current line, lNewRec marks add mode, and lDisplay turns the grid's reload events on and off.
Option Compare Text
Imports C1.Win.C1Report
Imports VB = Microsoft.VisualBasic
Imports C1.Win.C1TrueDBGrid
Imports System.Math
Imports VistaDB.DDA
Imports System.ComponentModel
Imports C1.Win.C1Input
Imports System.Linq

Public Class InvServiceCall
    ''' <summary>
    ''' nInvCallId holds the INVCALLID of the line on screen. Grid handlers and BtnEdit take it from
    ''' grid column 4. lNewRec tells LoadInvCallRec and BtnSave whether to treat the form as a new
    ''' line.
    ''' </summary>
    Private nInvoice As Long, nInvCallId As Long, lNewRec As Boolean
    ''' <summary>
    ''' lDClick is set by MouseUp only when the click landed on the data area, and DoubleClick uses
    ''' it to start an edit. lColChg records column moves or resizes so the layout can be saved on
    ''' close. lInvPst is the invoice header's CHGPST flag, used as the PST default for new lines.
    ''' </summary>
    Private dsInvCall As DataSet, lDClick As Boolean, lColChg As Boolean, lInvPst As Boolean
    ''' <summary>
    ''' lDisplay being False stops the grid's row-change, sort and filter handlers from reloading
    ''' the editor. lFirstTime does the same during Load. nGstPer and nPstPer are rates that
    ''' CalcTaxes uses directly as multipliers. cMode "VIEW" makes the form read-only.
    ''' </summary>
    Private lDisplay As Boolean, lFirstTime As Boolean, nGstPer As Double, nPstPer As Double, cMode As String, dInvoiceDate As Date
    Private TCALLTable As IVistaDBTable
    ''' <summary>
    ''' Holds the running-totals window. It is shown only outside VIEW mode, and PostTots replaces
    ''' it after each change.
    ''' </summary>
    Private fInvTot As Form

    Public Sub New(ByVal nInv As Long, ByVal cM As String)

        InitializeComponent()
        nInvoice = nInv
        ' The mode is trimmed and upper-cased once here, so later checks can compare against the
        ' literal "VIEW".
        cMode = cM.ToString.Trim.ToUpper

    End Sub
    ''' <summary>
    ''' Sets nGstPer and nPstPer from SYSVALUE for the invoice date, so dInvoiceDate must already be
    ''' set by CheckPstStat. For each tax, a non-null effective date splits the rates: invoices on
    ''' or after it use the current rate, and earlier ones use the OLD rate. A null date means the
    ''' current rate. If there are several rows, the last one wins. If there are no rows, both rates
    ''' stay 0.
    ''' </summary>
    Private Sub LoadTaxDefaultValues()

        Dim cSQLCmd As String, nRow As Integer, dsTaxDefaults As DataSet, bOK As Boolean = True

        nGstPer = 0.0
        nPstPer = 0.0
        dsTaxDefaults = New DataSet
        cSQLCmd = "SELECT  GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE FROM SYSVALUE"
        ' After each error message the query is run again, and the loop ends once the fill
        ' succeeds or the user cancels.
        Do While bOK = True
            Try
                Dim DaTaxDefaults As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)}
                DaTaxDefaults.Fill(dsTaxDefaults, "SYSVALUE")
                bOK = False
                DaTaxDefaults.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bOK = False
                    ' Adding an empty SYSVALUE table on cancel lets the loop below run zero times
                    ' instead of failing on a missing table, which leaves both rates at 0.
                    If Not dsTaxDefaults.Tables.Contains("SYSVALUE") Then dsTaxDefaults.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop
        For nRow = 0 To dsTaxDefaults.Tables("SYSVALUE").Rows.Count - 1
            If Not IsDBNull(dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("GSTDATE")) Then

                ' With GSTDATE on the 1st of a month, an invoice dated the 1st gives a compare
                ' result of 0, so it gets GSTRATE. An invoice dated the day before gets
                ' OLDGSTRATE.
                If Date.Compare(dInvoiceDate.Date, CDate(dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("GSTDATE")).Date) >= 0 Then
                    nGstPer = dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("GSTRATE")
                Else
                    nGstPer = dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("OLDGSTRATE")
                End If
            Else
                nGstPer = dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("GSTRATE")
            End If
            If Not IsDBNull(dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("PSTDATE")) Then
                If Date.Compare(dInvoiceDate.Date, CDate(dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("PSTDATE")).Date) >= 0 Then
                    nPstPer = dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("PSTRATE")
                Else
                    nPstPer = dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("OLDPSTRATE")
                End If
            Else
                nPstPer = dsTaxDefaults.Tables("SYSVALUE").Rows(nRow).Item("PSTRATE")
            End If
        Next
        dsTaxDefaults.Dispose()

    End Sub
    ''' <summary>
    ''' Recomputes the invoice totals from its detail lines, then rebuilds the totals window so it
    ''' shows the new figures. It always returns True.
    ''' </summary>
    Private Function PostTots() As Boolean
        SysFunc.TotalInvoiceDetailRecords(nInvoice)

        If cMode.ToString <> "VIEW" Then
            fInvTot.Dispose()
            fInvTot = New InvTot(nInvoice)
            fInvTot.Show()
        End If
        PostTots = True
        Application.DoEvents()
        GC.Collect()
    End Function
    ''' <summary>
    ''' Works out the line's subtotal, taxes and total. With Hours non-zero, the subtotal is Hours ×
    ''' PerHour rounded to cents. With Hours at zero, the subtotal already typed in is kept as a
    ''' fixed amount. Each tax applies only when its box is checked and is rounded separately. For
    ''' example, 2.5 h at 40.00 gives 100.00, and rates of 0.05 and 0.07 give 5.00 and 7.00, for a
    ''' total of 112.00.
    ''' </summary>
    Private Sub CalcTaxes()
        Dim nLTaxP As Double, nLPst As Double, nLGst As Double, nLSubTot As Double

        nLGst = 0.0
        nLPst = 0.0
        ' Every Validating handler and both checkbox handlers come here. Because the branch
        ' depends only on Hours, editing the subtotal by hand has an effect only while Hours is 0.
        If Not C1NHours.Value = 0 Then

            C1NSubTot.Value = Math.Round(C1NHours.Value * C1NPerHour.Value, 2)

            nLSubTot = C1NSubTot.Value

            If ChkChgGst.Checked = True Then

                nLTaxP = nGstPer

                nLGst = nLSubTot * nLTaxP

            End If
            If ChkChgPst.Checked = True Then

                nLTaxP = nPstPer

                nLPst = nLSubTot * nLTaxP

            End If
            nLPst = Math.Round(nLPst, 2)

            nLGst = Math.Round(nLGst, 2)

            C1NPst.Value = nLPst
            C1NGST.Value = nLGst

            C1NTotal.Value = Math.Round(nLSubTot + nLPst + nLGst, 2)

        Else

            ' In the fixed-amount case, SubTot is taken as entered. The rounding below then trims
            ' it to cents before the total is added up.
            nLSubTot = C1NSubTot.Value

            If ChkChgGst.Checked = True Then

                nLTaxP = nGstPer

                nLGst = nLSubTot * nLTaxP

            End If
            If ChkChgPst.Checked = True Then

                nLTaxP = nPstPer

                nLPst = nLSubTot * nLTaxP

            End If

        End If

        ' For the hours branch, these lines repeat the rounding and field updates it already did,
        ' so both branches end with the same assignments.
        nLPst = Math.Round(nLPst, 2)

        nLGst = Math.Round(nLGst, 2)

        nLSubTot = Math.Round(nLSubTot, 2)

        C1NPst.Value = nLPst
        C1NGST.Value = nLGst

        C1NTotal.Value = Math.Round(nLSubTot + nLPst + nLGst, 2)
    End Sub
    ''' <summary>
    ''' Reloads every INVCALL row of this invoice into a fresh dataset, ordered by id, and rebinds
    ''' the grid to it. It runs after each save and delete, so the grid's current row, and the line
    ''' read from it, are reset by the rebind.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim cLabourFields As String, bOK As Boolean = True

        cLabourFields = "INVCALLID, INVOICE, DESCRIPT, SERVICEDATE, PERHOUR, TOTAL, HOURS"

        Do While bOK = True
            Try
                Dim DaInvCall As New VistaDB.Provider.VistaDBDataAdapter
                DaInvCall.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT " & cLabourFields.ToString & " FROM INVCALL WHERE " &
                                                                              "INVOICE = " & nInvoice & " ORDER BY INVCALLID", SysVar.TConn)
                With DaInvCall
                    dsInvCall = New DataSet
                    .Fill(dsInvCall, "INVCALL")
                    DbGSCall.SetDataBinding(dsInvCall, "INVCALL", True)
                End With
                bOK = False
                DaInvCall.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Servoce Calls Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bOK = False
                End If
            End Try
        Loop

    End Sub

    ''' <summary>
    ''' Reads the invoice header to set dInvoiceDate and lInvPst. If there is no header row, the
    ''' date stays today and PST defaults to off. A null INVDATE also falls back to today. It must
    ''' run before LoadTaxDefaultValues, which depends on the date.
    ''' </summary>
    Private Sub CheckPstStat()
        Dim nLRow As Integer, dsInvoice As DataSet, bOK As Boolean = True, cSQLCmd As String

        dInvoiceDate = Now.Date
        lInvPst = False
        dsInvoice = New DataSet
        cSQLCmd = "SELECT INVOICE, INVDATE, CHGPST FROM INVOICE WHERE INVOICE = " & nInvoice
        Do While bOK = True
            Try
                Dim DaInvoice As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)}
                DaInvoice.Fill(dsInvoice, "INVOICE")
                bOK = False
                DaInvoice.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Header Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bOK = False
                    ' As in LoadTaxDefaultValues, the empty table on cancel keeps the loop below
                    ' from failing and leaves the defaults in place.
                    If Not dsInvoice.Tables.Contains("INVOICE") Then dsInvoice.Tables.Add("INVOICE")
                End If
            End Try
        Loop
        For nLRow = 0 To dsInvoice.Tables("INVOICE").Rows.Count - 1
            If IsDBNull(dsInvoice.Tables("INVOICE").Rows(nLRow).Item("INVDATE")) Then
                dInvoiceDate = Now.Date
            Else
                dInvoiceDate = CDate(dsInvoice.Tables("INVOICE").Rows(nLRow).Item("INVDATE")).Date
            End If
            lInvPst = dsInvoice.Tables("INVOICE").Rows(nLRow).Item("CHGPST")
        Next
        dsInvoice.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the editor either with defaults for a new line or with the stored line whose id is
    ''' nInvCallId. The stored line is found through the INVCALL_INVCALLID index on TCALLTable, not
    ''' through the grid's dataset, so fields such as SubTot, Gst, Pst and ServiceType come from the
    ''' table itself.
    ''' </summary>
    Private Sub LoadInvCallRec()

        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString
            LblPst.Text = SysVar.iPstText.ToString.Trim & ":"
        End If
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            ChkChgGst.Text = "Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim
            LblGst.Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & ":"
        End If
        LblChg.Text = "Updated By: "
        ' New lines start empty and dated with the invoice date. PST follows the invoice header
        ' flag. GST starts checked except where RetIsItUS returns True.
        If lNewRec = True Then
            C1NHours.Value = 0
            C1NPerHour.Value = 0
            C1NTotal.Value = 0
            C1NSubTot.Value = 0
            C1NPst.Value = 0
            C1NGST.Value = 0
            TxtDesc.Text = ""
            C1DServiceDate.Value = dInvoiceDate.Date
            CmbServiceType.SelectedIndex = 0
            ChkChgPst.Checked = lInvPst
            ChkChgGst.Checked = IIf(SysFunc.RetIsItUS(), False, True)
        Else
            ' If the id is not found (for example nInvCallId is Nothing because the grid is
            ' empty), the else branch shows blanks. Unlike a new line, that branch starts with PST
            ' checked.
            If TCALLTable.Find("INVCALLID:" & nInvCallId, "INVCALL_INVCALLID", False, False) = True Then
                TxtDesc.Text = GetStrData(TCALLTable, "Descript").ToString.Trim
                C1NHours.Value = GetDoubleData(TCALLTable, "Hours")
                C1NPerHour.Value = GetDoubleData(TCALLTable, "PerHour")
                C1NSubTot.Value = GetDoubleData(TCALLTable, "SubTot")
                C1NTotal.Value = GetDoubleData(TCALLTable, "Total")
                ChkChgPst.Checked = GetBooleanData(TCALLTable, "ChgPst")
                ChkChgGst.Checked = GetBooleanData(TCALLTable, "ChgGst")
                C1NGST.Value = GetDoubleData(TCALLTable, "Gst")
                C1NPst.Value = GetDoubleData(TCALLTable, "Pst")
                ' FindStringExact returns -1 for a stored type the combo does not list, which
                ' leaves nothing selected.
                CmbServiceType.SelectedIndex = CmbServiceType.FindStringExact(GetStrData(TCALLTable, "ServiceType").ToString.Trim)

                If Not TCALLTable.Get("ServiceDate").IsNull Then
                    C1DServiceDate.Value = TCALLTable.Get("ServiceDate").Value
                Else
                    C1DServiceDate.Value = dInvoiceDate.Date
                End If
                If GetStrData(TCALLTable, "UserId").ToString.Trim.Length > 0 Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & GetStrData(TCALLTable, "UserId").ToString.Trim
                End If
                If Not TCALLTable.Get("ChgDate").IsNull Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(TCALLTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If
                ' For an existing line, the GST caption is built from the invoice date, not today.
                ' This lets a rate-change period show the tax text that was in force for that
                ' invoice.
                If SysVar.iGstText.ToString.Trim.Length > 0 Then
                    ChkChgGst.Text = "Charge " & SysFunc.GetTaxText("GST", dInvoiceDate.Date).ToString.Trim
                    LblGst.Text = SysFunc.GetTaxText("GST", dInvoiceDate.Date).ToString.Trim & ":"
                End If
            Else
                C1NHours.Value = 0
                C1NPerHour.Value = 0
                C1NTotal.Value = 0
                C1NSubTot.Value = 0
                C1NPst.Value = 0
                C1NGST.Value = 0
                TxtDesc.Text = ""
                C1DServiceDate.Value = dInvoiceDate.Date
                CmbServiceType.SelectedIndex = 0
                ChkChgPst.Checked = True
                ChkChgGst.Checked = IIf(SysFunc.RetIsItUS(), False, True)
            End If
        End If
        ' VIEW mode locks every field after loading, whatever branch was taken above.
        If cMode.ToString.Trim = "VIEW" Then
            TxtDesc.Enabled = False
            C1NHours.Enabled = False
            C1NPerHour.Enabled = False
            C1NSubTot.Enabled = False
            C1NTotal.Enabled = False
            C1NPst.Enabled = False
            C1NGST.Enabled = False
            C1DServiceDate.Enabled = False
            CmbServiceType.Enabled = False
            ChkChgGst.Enabled = False
            ChkChgPst.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Switches between browsing (False) and editing (True). Browse controls and edit controls are
    ''' toggled in opposite directions. Total and GST stay disabled in both states because CalcTaxes
    ''' derives them, while PST can still be typed over.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        DbGSCall.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtDesc.Enabled = lSet
        C1NHours.Enabled = lSet
        C1NPerHour.Enabled = lSet
        C1NSubTot.Enabled = lSet
        C1NTotal.Enabled = False
        C1NGST.Enabled = False
        C1NPst.Enabled = lSet
        ChkChgGst.Enabled = lSet
        ChkChgPst.Enabled = lSet
        C1DServiceDate.Enabled = lSet
        CmbServiceType.Enabled = lSet

    End Sub
    ''' <summary>
    ''' Offers to save the grid layout only if a column was moved or resized. It then releases the
    ''' totals window, the dataset and the table handle opened in Load.
    ''' </summary>
    Private Sub InvServiceCall_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGSCall.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "INVCALL.TXT")
                SysFunc.SaveGridLayOut("INVCALL")
            End If
        End If
        If cMode.ToString <> "VIEW" Then
            fInvTot.Dispose()
        End If
        fInvTot = Nothing
        dsInvCall.Dispose()
        nInvoice = Nothing
        nInvCallId = Nothing
        lNewRec = Nothing
        lDClick = Nothing
        lColChg = Nothing
        cMode = Nothing
        dInvoiceDate = Nothing
        lFirstTime = Nothing
        lDisplay = Nothing
        TCALLTable.Close()
        TCALLTable.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user can step through the fields. The one exception is the
    ''' description box when the licence code is one of the three listed values; there Enter is left
    ''' to the control.
    ''' </summary>
    Private Sub InvServiceCall_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not (SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-0001" Or SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-0002" Or
                SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-0003") OrElse Me.ActiveControl.Name.ToString.ToUpper <> "TXTDESC" Then
                e.Handled = True
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Load order matters. The table handle is opened first for LoadInvCallRec. CheckPstStat runs
    ''' before LoadTaxDefaultValues because the rates depend on the invoice date. OpenDatabases runs
    ''' before the first line is read from the grid. lFirstTime stays True until the end, so grid
    ''' events raised while binding do not reload the editor.
    ''' </summary>
    Private Sub InvServiceCall_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TCALLTable = OpenOneFile("INVCALL")
        lFirstTime = True

        ToolTip.SetToolTip(C1NHours, "Number of hours.")
        ToolTip.SetToolTip(BtnAdd, "Add New Service Call Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Service Call Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Service Call Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Invoice Service Call Screen")
        ToolTip.SetToolTip(TxtDesc, "Enter Service Call Description")
        ToolTip.SetToolTip(C1DServiceDate, "Enter Service Call Date")
        ToolTip.SetToolTip(C1NPerHour, "Enter Price per Hour")
        ToolTip.SetToolTip(C1NSubTot, "Total Service Call Price Calculated by Hours x Per Hour Price. OR Enter a fixed amount and zero (0) in Hours and Per Hour")
        ToolTip.SetToolTip(C1NTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NPst, "Calculated " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " for this line")
        ToolTip.SetToolTip(CmbServiceType, "Select Service or Travel Time for billing")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Invoice Service Call Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        lDisplay = True
        dInvoiceDate = Now.Date

        CheckPstStat()
        LoadTaxDefaultValues()

        nInvCallId = Nothing
        lDClick = False
        lNewRec = False
        ' Str puts a leading space before a positive number, and that space shows in the label.
        LblInvoice.Text = Str(nInvoice)
        BtnSet(False)
        lColChg = False

        If SysFunc.ExistGridLayout("INVCALL") = True Then
            DbGSCall.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "InvCall.txt")
        End If
        If cMode.ToString = "VIEW" Then
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False
            BtnExit.Text = "E&xit"
            ' Centres the Exit button when the add, edit and delete buttons are hidden.
            BtnExit.Left = Me.Width / 2 - 47
        End If

        OpenDatabases()

        If DbGSCall.RowCount <= 0 Then
            nInvCallId = Nothing
            LoadInvCallRec()
        Else
            ' The grid's current row after binding decides which line is shown first. Column 4
            ' holds the line id.
            nInvCallId = Val(DbGSCall(DbGSCall.Bookmark, 4).ToString)
            LoadInvCallRec()
        End If
        If cMode.ToString <> "VIEW" Then
            fInvTot = New InvTot(nInvoice)
            fInvTot.Show()
        End If
        C1SpellCheck.SetActiveSpellChecking(TxtDesc, True)

        Cursor.Current = Cursors.Default
        lFirstTime = False

    End Sub
    ''' <summary>
    ''' Puts the form into add mode only when it is not VIEW and the user has write access to
    ''' invoice maintenance. LoadInvCallRec then fills the defaults because lNewRec is True.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If cMode.ToString <> "VIEW" Then
            If (SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True) Then
                BtnSet(True)
                lNewRec = True
                LoadInvCallRec()
                C1DServiceDate.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops any unsaved edits by reloading the current line from the table, then returns to browse
    ''' mode.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        lNewRec = False
        LoadInvCallRec()
        BtnSet(False)
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected line by its id from column 4. It then re-totals the
    ''' invoice, reloads the grid, and shows whichever line the rebind leaves current, or blanks if
    ''' none is left.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim nLInvDetId As Long
        If cMode.ToString <> "VIEW" Then
            lNewRec = False

            If DbGSCall.Bookmark >= 0 Then
                If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
                    If MsgBox("Delete Invoice Service Call Detail Record Selected?", MsgBoxStyle.YesNo, "Delete Invoice Service Call Detail Record") = MsgBoxResult.Yes Then
                        nLInvDetId = Val(DbGSCall(DbGSCall.Bookmark, 4))

                        DeleteInt64RecordFromTable("INVCALL", "INVCALLID", nLInvDetId)
                        PostTots()
                        OpenDatabases()

                        If DbGSCall.Bookmark < 0 Then
                            nInvCallId = Nothing
                            LoadInvCallRec()
                        Else
                            nInvCallId = Val(DbGSCall(DbGSCall.Bookmark, 4))
                            LoadInvCallRec()
                        End If
                        MsgBox("Service Call Detail Record Deleted!", MsgBoxStyle.Critical, "Delete Invoice Service Call Detail Record")
                    End If
                    BtnSet(False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The id is taken before the access check, so the form points at the selected line even when
    ''' the user lacks write access.
    ''' </summary>
    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If cMode.ToString <> "VIEW" Then
            If DbGSCall.Bookmark >= 0 Then
                nInvCallId = Val(DbGSCall(DbGSCall.Bookmark, 4))
                If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
                    lNewRec = False
                    LoadInvCallRec()
                    BtnSet(True)
                    C1DServiceDate.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Writes the editor back to INVCALL. A new line gets the next free INVCALLID and is inserted
    ''' under this invoice. An existing line must be found and locked first, or the save stops with
    ''' the form still in edit mode.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        Dim nLInvDetId As Long, dLInvDate As Date

        nLInvDetId = nInvCallId
        dLInvDate = dInvoiceDate.Date

        If lNewRec = True Then

            nLInvDetId = SysFunc.ReturnNextInt64Id("INVCALL", "INVCALLID")
            TCALLTable.Insert()
            TCALLTable.PutInt64("InvCallId", nLInvDetId)
            TCALLTable.PutInt64("Invoice", nInvoice)
            nInvCallId = nLInvDetId
        Else
            If TCALLTable.Find("INVCALLID:" & nInvCallId, "INVCALL_INVCALLID", False, False) = False Then
                MsgBox("Invoice Service Call Detail Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical _
                       , "Save Changes to Invoice Service Call Detail Record")
                Exit Sub
            Else
                If LockRecord(TCALLTable, "Invoice Service Call Record") = False Then
                    MsgBox("Invoice Service Call Detail record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Invoice Service Call Detail Record")
                    Exit Sub
                End If
            End If
        End If
        ' Browse mode is restored only once the row is known to be writable, so a locked record
        ' leaves the user's edits on screen.
        BtnSet(False)

        TCALLTable.PutString("Descript", TxtDesc.Text.ToString.Trim)
        TCALLTable.PutDouble("PerHour", C1NPerHour.Value)
        TCALLTable.PutDouble("Hours", C1NHours.Value)
        TCALLTable.PutDouble("SubTot", C1NSubTot.Value)
        TCALLTable.PutDouble("Total", C1NTotal.Value)
        TCALLTable.PutDouble("Gst", C1NGST.Value)
        TCALLTable.PutDouble("Pst", C1NPst.Value)
        TCALLTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TCALLTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        ' The stored tax percentages come from SysFunc for the invoice date, not from nGstPer and
        ' nPstPer. The Gst and Pst amounts are the ones CalcTaxes put on screen.
        TCALLTable.PutDouble("PstPer", SysFunc.GetPSTPercent(dLInvDate.Date))
        TCALLTable.PutDouble("GstPer", SysFunc.GetGSTPercent(dLInvDate.Date))
        TCALLTable.PutString("ServiceType", CmbServiceType.Text.ToString.Trim.ToUpper)

        ' An empty service date is saved as today rather than as null.
        If Not C1DServiceDate.ValueIsDbNull Then
            TCALLTable.PutDateTime("ServiceDate", C1DServiceDate.Value)
        Else
            TCALLTable.PutDateTime("ServiceDate", Now.Date)
        End If

        TCALLTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TCALLTable.PutDateTime("ChgDate", Now)
        TCALLTable.Post()

        ' Releases the lock taken by LockRecord. For a new row it releases whatever lock the
        ' insert holds on the current row.
        TCALLTable.Unlock(TCALLTable.CurrentRow.RowId)

        PostTots()

        ' With lDisplay False, the grid's RowColChange, AfterSort and AfterFilter handlers do
        ' nothing while the grid is rebound and the saved line is highlighted. This stops them
        ' from reloading the editor with the wrong row in between.
        lDisplay = False

        Dim lWasNewRec As Boolean = lNewRec

        lNewRec = False

        OpenDatabases()

        HighlightRec(nLInvDetId)

        ' lNewRec is put back only to choose where focus goes. Every path ends with it False, so
        ' the next load treats the form as browsing.
        lNewRec = lWasNewRec

        If lWasNewRec = True Then
            lNewRec = False
            BtnAdd.Focus()
        End If

        lNewRec = False

        lDisplay = True

    End Sub
    Private Sub DbGSCall_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGSCall.ColMove
        lColChg = True
    End Sub

    ''' <summary>
    ''' An edit starts only when the preceding MouseUp was on the data area, so double-clicking a
    ''' header or splitter does nothing. The flag is cleared either way.
    ''' </summary>
    Private Sub DbGSCall_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGSCall.DoubleClick
        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub
    Private Sub DbGSCall_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGSCall.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub
    Private Sub DbGSCall_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGSCall.MouseUp
        If Me.DbGSCall.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    ''' <summary>
    ''' Column 6 is not read from data. It shows a 1-based row number, so the first row shows 1.
    ''' </summary>
    Private Sub DbGSCall_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGSCall.FormatText
        If e.ColIndex = 6 Then
            e.Value = e.Row + 1
        End If
    End Sub
    ''' <summary>
    ''' Circular search that starts after the current row and wraps around. With 5 rows and current
    ''' row 3, it checks 4, 0, 1, 2 and then stops on 3. If the id is not found, the grid stays on
    ''' the starting row.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nLoop As Integer, upto As Integer, counter As Integer
        upto = DbGSCall.Splits(0).Rows.Count
        ' An empty grid would make the Mod below divide by zero, so the search is skipped.
        If upto <= 0 Then Exit Sub
        counter = DbGSCall.Row
        nLoop = (counter + 1) Mod upto
        Do While nLoop <> counter
            If CLng(Val(DbGSCall(nLoop, 4).ToString)) = nCode Then
                Exit Do
            End If
            nLoop = (nLoop + 1) Mod upto
        Loop
        DbGSCall.Row = nLoop
    End Sub

    Private Sub C1NPerHour_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPerHour.Validating
        CalcTaxes()

    End Sub
    Private Sub C1NHours_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NHours.Validating
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Reloads the editor when the user moves to another row. It is skipped during Load and during
    ''' BtnSave's refresh. A move that only changes column within the same row causes no reload.
    ''' </summary>
    Private Sub DbGSCall_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGSCall.RowColChange

        Dim nLastRow As Integer, nCurrentRow As Integer

        If lFirstTime = False And lDisplay = True Then
            nLastRow = e.LastRow
            nCurrentRow = DbGSCall.Row
            ' A negative bookmark means no row is current, for example an empty grid. nInvCallId
            ' is cleared so the editor falls back to blanks.
            If DbGSCall.Bookmark < 0 Then
                nInvCallId = Nothing
                LoadInvCallRec()
                Exit Sub
            End If
            If nCurrentRow <> nLastRow Then
                nInvCallId = Val(DbGSCall(DbGSCall.Bookmark, 4))
                LoadInvCallRec()
            End If
        End If


    End Sub

    Private Sub ChkChgPst_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub

    Private Sub C1NSubTot_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NSubTot.Validating
        CalcTaxes()
    End Sub

    Private Sub C1NPst_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NPst.Validating
        CalcTaxes()
    End Sub

    ''' <summary>
    ''' Sorting can change which row is current, so the editor is reloaded from the grid's current
    ''' bookmark. The AfterFilter handler below does the same.
    ''' </summary>
    Private Sub DbGSCall_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGSCall.AfterSort
        If lDisplay = True Then

            If DbGSCall.Bookmark < 0 Then
                nInvCallId = Nothing
                LoadInvCallRec()
                Exit Sub
            End If
            nInvCallId = Val(DbGSCall(DbGSCall.Bookmark, 4))
            LoadInvCallRec()
        End If
    End Sub
    Private Sub DbGSCall_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGSCall.AfterFilter
        If lDisplay = True Then
            If DbGSCall.Bookmark < 0 Then
                nInvCallId = Nothing
                LoadInvCallRec()
                Exit Sub
            End If
            nInvCallId = Val(DbGSCall(DbGSCall.Bookmark, 4))
            LoadInvCallRec()
        End If
    End Sub
    Private Sub C1NTotal_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NTotal.Validating
        CalcTaxes()
    End Sub

    Private Sub DbGSCall_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGSCall.ColResize
        lColChg = True

    End Sub

    ''' <summary>
    ''' A warning appears only when the user clears GST with the box focused and RetIsItUS is False.
    ''' Unchecks done by code while a line loads leave the box unfocused and pass silently. The
    ''' taxes are recomputed in both cases.
    ''' </summary>
    Private Sub ChkChgGst_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgGst.CheckedChanged
        If ChkChgGst.Checked = False Then
            If Not SysFunc.RetIsItUS() AndAlso ChkChgGst.Focused Then
                MsgBox(SysVar.iGstText.ToString.Trim & " removed. Are you sure " & SysVar.iGstText.ToString.Trim & " does not apply", MsgBoxStyle.Information, SysVar.iGstText.ToString.Trim & " validation")
            End If
        End If
        CalcTaxes()
    End Sub

End Class
