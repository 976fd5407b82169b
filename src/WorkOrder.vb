' Lets a user pick a work order from the WORDER table in a grid, then hands its number and an
' index name back through SysVar when the dialog closes with OK. Every search path ends in
' OpenDatabases, which rebuilds the whole SQL query and rebinds the grid. The query draws on the
' date picker, the invoiced check box and one search criterion. The order-number, customer-code,
' name and phone boxes and the date picker call it from their Validating events, and each of the
' four boxes clears the others so only one criterion applies. Form fields keep the constructor's
' order number and index name, the last date queried, and flags for double-clicks and grid layout
' changes.
Option Compare Text

#Region "Imports"
Imports System.ComponentModel
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
#End Region

Public Class WorkOrder

    ''' <summary>
    ''' Set by DbGWo_MouseUp when a release lands in the grid's data area, then read and cleared by
    ''' DbGWo_DoubleClick.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set by column moves or resizes; FormClosing offers to save the grid layout only when this is
    ''' True.
    ''' </summary>
    Dim lColChg As Boolean
    ''' <summary>
    ''' Order number given to the constructor, returned by Select when the grid has no current row.
    ''' </summary>
    Dim nOrdNum As Long
    ''' <summary>
    ''' Index name handed back in SysVar.iRetData. It starts as the constructor value and is
    ''' replaced each time OpenDatabases reaches its Try block.
    ''' </summary>
    Dim cIndex As String
    ''' <summary>
    ''' Date used by the last date-driven query, or Date.MinValue after the picker is cleared, so
    ''' C1DOrdDate_Validating can skip reloads when nothing changed.
    ''' </summary>
    Dim dSetDate As Date

    Public Sub New(ByVal nWo As Long, ByVal cInd As String)
        InitializeComponent()

        nOrdNum = nWo
        cIndex = cInd.ToString()
    End Sub
    ''' <summary>
    ''' cSearch only decides whether a criterion applies: when it trims to empty (callers pass " "),
    ''' all orders are listed by ORDDATE. For ORDERNUM the number comes from C1NSchWO, not cSearch.
    ''' cWhich is compared case-insensitively under Option Compare Text.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim cRetData As String
        Dim cSearchFor As String
        Dim cSqlStr As String
        Dim oDs As New DataSet
        Dim dUseDate As Date
        Dim nnOrdNum As Long
        Dim cUserId As String

        cUserId = SysVar.iUserId.ToString.Trim.ToUpper

        ' An empty picker falls back to 30 days before now, the same window Load sets.
        If Not C1DOrdDate.ValueIsDbNull Then
            dUseDate = CType(C1DOrdDate.Value, Date)
        Else
            dUseDate = DateAdd(DateInterval.Day, -30, Now)
        End If

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        cRetData = "CUST_ID, ORDERNUM, COMPANY, ORDDATE, PHONE, UNITNO, PLATENO, REGNO, SIXID, INVOICE, VEH_ID, " &
                   "INSPECTION_DATE, MAKE, MODEL, REMARKS, USERWO"

        cSearchFor = cSearch.ToString.Trim.ToUpper

        cSqlStr = "SELECT " & cRetData.ToString & " FROM WORDER " &
                  "WHERE ORDDATE >= '" & RetDBFromDateFormatTime(dUseDate.Date) & "'" &
                  " AND CANCELLEDWO = False"

        ' When AssignedWOUser returns False, only orders whose ASSIGNEDUSER matches the current
        ' user id are listed, after the id passes through FillInSpace with width 10.
        If AssignedWOUser() = False Then
            cUserId = FillInSpace(cUserId.ToString, 10)
            cSqlStr = cSqlStr.ToString & " AND ASSIGNEDUSER = " & PrepareStr(cUserId.ToString)
        End If

        Try
            ' Example: cSearch "smi", cWhich "NAME", invoiced unchecked gives "SMI%", and the
            ' query appends UPPER(COMPANY) Like that value, INVOICE = 0 and ORDER BY COMPANY. Text
            ' criteria get a trailing % so they match by prefix.
            If cSearchFor.ToString.Trim.Length > 0 Then
                ' Checked includes invoiced orders; in the unchecked branches every criterion adds
                ' INVOICE = 0.
                If ChkInvoiced.Checked = True Then
                    If cWhich = "CODE" Then
                        cSearchFor = cSearchFor.ToString.Trim & "%"
                        cSqlStr = cSqlStr.ToString & " AND CUST_ID LIKE " & PrepareStr(cSearchFor.ToString) &
                                  " ORDER BY CUST_ID"
                        cIndex = "WORDER_CUSTID"
                    End If
                    If cWhich = "ORDERNUM" Then
                        ' Lists the entered number and every higher one, so an exact match sorts
                        ' first under ORDER BY ORDERNUM.
                        nnOrdNum = CType(C1NSchWO.Value, Long)
                        cSqlStr = cSqlStr.ToString & " AND " &
                                  "(ORDERNUM >= " & CStr(nnOrdNum) & ")" &
                                  " ORDER BY ORDERNUM"
                        cIndex = "WORDER_ORDERNUM"
                    End If
                    If cWhich = "NAME" Then
                        cSearchFor = cSearchFor.ToString.Trim & "%"
                        cSqlStr = cSqlStr.ToString & " AND (COMPANY Like " & PrepareStr(cSearchFor.ToString) & ")" &
                                  " ORDER BY COMPANY"
                        cIndex = "WORDER_COMPANY"
                    End If
                    If cWhich = "PHONE" Then
                        cSearchFor = cSearchFor.ToString.Trim & "%"
                        cSqlStr = cSqlStr.ToString & " AND (PHONE Like " & PrepareStr(cSearchFor.ToString) & ")" &
                                  " ORDER BY PHONE"
                        cIndex = "WORDER_PHONE"
                    End If
                Else
                    If cWhich = "CODE" Then
                        cSearchFor = cSearchFor.ToString.Trim & "%"
                        cSqlStr = cSqlStr.ToString & " AND CUST_ID Like " & PrepareStr(cSearchFor.ToString) &
                                  " AND INVOICE = 0" &
                                  " ORDER BY CUST_ID"
                        cIndex = "WORDER_CUSTID"
                    End If
                    If cWhich = "ORDERNUM" Then
                        nnOrdNum = CType(C1NSchWO.Value, Long)
                        cSqlStr = cSqlStr.ToString & " AND " &
                                  "ORDERNUM >= " & CStr(nnOrdNum) & " AND INVOICE = 0" &
                                  " ORDER BY ORDERNUM"
                        cIndex = "WORDER_ORDERNUM"
                    End If
                    If cWhich = "NAME" Then
                        cSearchFor = cSearchFor.ToString.Trim & "%"
                        cSqlStr = cSqlStr.ToString & " AND UPPER(COMPANY) Like " & PrepareStr(cSearchFor.ToString) &
                                  " AND INVOICE = 0" &
                                  " ORDER BY COMPANY"
                        cIndex = "WORDER_COMPANY"
                    End If
                    If cWhich = "PHONE" Then
                        cSearchFor = cSearchFor.ToString.Trim & "%"
                        cSqlStr = cSqlStr.ToString & " AND PHONE Like " & PrepareStr(cSearchFor.ToString) &
                                  " AND INVOICE = 0" &
                                  " ORDER BY PHONE"
                        cIndex = "WORDER_PHONE"
                    End If
                End If
            Else
                ' No criterion: orders are listed by date and the index name becomes
                ' WORDER_ORDERNUM.
                If ChkInvoiced.Checked = True Then
                    cSqlStr = cSqlStr.ToString & " ORDER BY ORDDATE"
                Else
                    cSqlStr = cSqlStr.ToString & " AND INVOICE = 0 ORDER BY ORDDATE"
                End If
                cIndex = "WORDER_ORDERNUM"
            End If

            ' Whenever the list is limited to the current user, this replaces any index name
            ' chosen above.
            If AssignedWOUser() = False Then cIndex = "WORDER_ASSIGNEDUSER"

            Dim tmpDa As New VistaDBDataAdapter

            ' The inner Finally disposes the command and adapter whether Fill succeeds or not. An
            ' exception then reaches the outer Catch and is shown as a message, and the grid keeps
            ' its previous binding because SetDataBinding is skipped.
            Try
                tmpDa.SelectCommand = New VistaDBCommand(cSqlStr.ToString, SysVar.TConn)
                tmpDa.Fill(oDs, "WORDER")

                DbGWo.SetDataBinding(oDs, "WORDER", True)
            Finally
                If tmpDa.SelectCommand IsNot Nothing Then tmpDa.SelectCommand.Dispose()
                tmpDa.Dispose()
            End Try

        Catch eError As Exception
            MsgBox(eError.Message, MsgBoxStyle.Critical,
                   "Work Order Database Connection - SQL Error")
        End Try

        ' Runs after the Catch, so the wait cursor is cleared on failure too.
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Enables or disables the four action buttons together; BtnPrintList_Click turns them off
    ''' while the report dialog is open.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnSelect.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrintList.Enabled = lSet
    End Sub
    Private Sub WorkOrder_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The layout goes to WORKORD.txt under the user data path and is passed to SaveGridLayOut;
        ' Load reads the same file back when ExistGridLayout reports one.
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo,
                      "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGWo.SaveLayout(ReturnUserDataPath.ToString & "WORKORD.txt")
                SaveGridLayOut("WORKORD")
            End If
        End If

        lDClick = False
        lColChg = False
        nOrdNum = 0
        cIndex = Nothing
        dSetDate = Nothing

        GC.Collect()
    End Sub
    Private Sub WorkOrder_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Outside the grid Enter acts as Tab; inside the grid DbGWo_KeyDown treats Enter as
        ' Select.
        If e.KeyCode = Keys.Enter AndAlso Not DbGWo.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub WorkOrder_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(ChkInvoiced, "Check to include Work Orders Invoiced")
        ToolTip.SetToolTip(C1DOrdDate, "Work Order date to select Work Orders from")
        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(C1NSchWO, "Enter Work Order Number you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(BtnSelect, "Select Work Order Highlighted and Return to Work Order Screen")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Work Order Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Work Order records")

        lColChg = False
        lDClick = False

        ' Keeping dSetDate equal to the picker stops C1DOrdDate_Validating from reloading until
        ' the user picks a different date.
        dSetDate = DateAdd(DateInterval.Day, -30, Now)
        C1DOrdDate.Value = dSetDate

        TdbPhone.MaxLength = 14
        ' With SaveLiterals off, Value holds only the typed digits, so the length checks in
        ' GotFocus and Validating count digits, not mask characters.
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = RetClientDefault("PHONE")

        TxtSchId.Clear()
        TxtSchName.Clear()

        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper

        If ExistGridLayout("WORKORD") Then
            DbGWo.LoadLayout(ReturnUserDataPath.ToString & "WORKORD.txt")
        End If

        ' " " trims to empty, so the first load lists every order in the default 30-day window by
        ' order date.
        OpenDatabases(" ", "CODE")

        DbGWo.FilterBar = True

        Call SetFilterEscapeChar(DbGWo)

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ", "CODE")
    End Sub
    Private Sub BtnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelect.Click
        Dim nWorkOrder As Long

        If DbGWo.Bookmark >= 0 Then
            ' Column 1 is ORDERNUM in the query's field order; Val turns non-numeric text into 0.
            nWorkOrder = CLng(Val(DbGWo.Item(DbGWo.Bookmark, 1).ToString))
        Else
            ' A Bookmark below zero means the grid has no current row.
            nWorkOrder = nOrdNum
        End If

        SysVar.iWorkOrderNum = nWorkOrder
        SysVar.iRetData = cIndex.ToString
        ' Setting DialogResult closes a modally shown form; the caller then reads the SysVar
        ' values set above.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub
    Private Sub BtnPrintList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrintList.Click
        ' Printing goes ahead only when ScrAccess grants "WV" under REPORTS_ACCESS.
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            BtnSet(False)

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim frmPrOrdList As New PrWoOpenList

            Call frmPrOrdList.ShowDialog(Me)
            frmPrOrdList.Dispose()

            Windows.Forms.Cursor.Current = Cursors.Default

            BtnSet(True)
        End If
    End Sub
    Private Sub C1NSchWO_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NSchWO.Validating
        Dim nWo As Long

        nWo = CLng(C1NSchWO.Value)

        ' Values of zero or less do nothing; the other handlers set this box to 0 without
        ' triggering a search here.
        If nWo > 0 Then
            TxtSchId.Clear()
            TxtSchName.Clear()
            TdbPhone.Clear()

            ' "ORDERNUM" as cSearch only has to be non-blank; the number itself is read from
            ' C1NSchWO inside OpenDatabases.
            OpenDatabases("ORDERNUM", "ORDERNUM")
        End If
    End Sub
    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TdbPhone.GotFocus
        ' When only three digits are present, the caret is placed after them so typing continues
        ' from there.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then
            TdbPhone.SelectionStart = TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub
    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TdbPhone.Validating
        Dim cPhone As String

        cPhone = TdbPhone.Value.ToString.Trim

        ' More than three digits are required, so a bare three-digit prefix never searches.
        ' Example: "555" does nothing, while "5551" searches PHONE Like "5551%".
        If cPhone.ToString.Length > 3 Then
            C1NSchWO.Value = 0

            TxtSchId.Clear()
            TxtSchName.Clear()

            OpenDatabases(cPhone.ToString, "PHONE")
        End If
    End Sub
    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtSchId.Validating
        Dim cSchid As String

        cSchid = TxtSchId.Text.ToString.Trim

        If cSchid.ToString.Length > 0 Then
            ' Zeroing the order number and clearing the other boxes leaves this box as the only
            ' criterion.
            C1NSchWO.Value = 0

            TxtSchName.Clear()
            TdbPhone.Clear()

            OpenDatabases(cSchid.ToString, "CODE")
        End If
    End Sub
    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtSchName.Validating
        Dim cSchName As String

        cSchName = TxtSchName.Text.ToString.Trim

        If cSchName.ToString.Length > 0 Then
            C1NSchWO.Value = 0

            TxtSchId.Clear()
            TdbPhone.Clear()

            OpenDatabases(cSchName.ToString, "NAME")
        End If
    End Sub
    Private Sub DbGWo_ColMove(ByVal sender As Object, ByVal e As ColMoveEventArgs) Handles DbGWo.ColMove
        lColChg = True
    End Sub
    Private Sub DbGWo_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DbGWo.DoubleClick
        ' A double-click only moves focus to Select; the order is chosen when that button or Enter
        ' is pressed.
        If lDClick = True Then
            Me.BtnSelect.Focus()
        End If

        Me.lDClick = False
    End Sub
    Private Sub DbGWo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DbGWo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True

            Call BtnSelect_Click(sender, e)
        End If
    End Sub
    Private Sub DbGWo_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DbGWo.MouseUp
        ' lDClick records whether the last mouse release hit the data area. A double-click moves focus to
        ' Select only then, and every double-click resets the flag.
        If DbGWo.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub DbGWo_FetchCellStyle(ByVal sender As Object, ByVal e As FetchCellStyleEventArgs) Handles DbGWo.FetchCellStyle
        ' Column 9 is INVOICE in the query's field order. When it is null, or its Val is zero or
        ' negative, the UNIT # cell is drawn red on blue.
        If e.Column.Name.ToString.Trim.ToUpper = "UNIT #" Then
            If DbGWo.Columns(9).CellValue(e.Row) Is DBNull.Value Then
                e.CellStyle.BackColor = Color.DeepSkyBlue
                e.CellStyle.ForeColor = Color.Red
            Else
                If CType(Val(DbGWo.Columns(9).CellValue(e.Row)), Long) <= 0 Then
                    e.CellStyle.BackColor = Color.DeepSkyBlue
                    e.CellStyle.ForeColor = Color.Red
                End If
            End If
        End If
    End Sub
    Private Sub DbGWo_ColResize(ByVal sender As Object, ByVal e As ColResizeEventArgs) Handles DbGWo.ColResize
        lColChg = True
    End Sub
    Private Sub C1DOrdDate_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1DOrdDate.Validating
        ' Clearing the picker reloads once with the 30-day default; the MinValue marker prevents
        ' repeat reloads while it stays empty.
        If C1DOrdDate.ValueIsDbNull Then
            If dSetDate <> Date.MinValue Then
                dSetDate = Date.MinValue

                OpenDatabases(" ", "CODE")
            End If
        ElseIf Not C1DOrdDate.Value = dSetDate Then
            dSetDate = CDate(C1DOrdDate.Value)

            OpenDatabases(" ", "CODE")
        End If
    End Sub

    Private Sub DbGWo_FormatText(sender As Object, e As FormatTextEventArgs) Handles DbGWo.FormatText
        ' Column index 12 shows the 1-based row number instead of its value: row 0 displays "1".
        If e.ColIndex = 12 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
