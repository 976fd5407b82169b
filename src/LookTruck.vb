' Shows rows of the TRUCK table in the DbGTruck grid so the user can pick, add or edit a vehicle
' record. OpenDatabases builds a SELECT from the customer id, the search column and the search
' text given to the constructor, then binds the result to the grid. Load, ChkViewAll and BtnBrowse
' each call it, and so do Add and Edit after their EditTruck dialog returns OK, followed by
' HighlightRec to find the record again. Select, Exit and grid double-click or Enter hand the
' chosen value back through iStrData and close the dialog. Option Compare Text makes every string
' = test, such as cWhich = "UNITNO", ignore case.
Option Compare Text
Imports VistaDB.Provider

Public Class LookTruck

    Private cCustId As String
    Private cWhich As String
    Private cFData As String
    Private cReturn As String
    Private lDClick As Boolean        ' To determind if previous click was point at grid 
    Private lColChg As Boolean

    ''' <summary>
    ''' All four arguments must be non-Nothing, because ToString is called on each of them.
    ''' </summary>
    Sub New(ByVal cCust As String, ByVal cW As String, ByVal cCode As String, ByVal cRet As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.cCustId   = cCust.ToString()
        Me.cWhich    = cW.ToString()
        Me.cFData    = cCode.ToString()
        Me.cReturn = cRet.ToString().Trim().ToUpper()
    End Sub

    ''' <summary>
    ''' lCustAll True gives the customer's rows ordered by UNITNO and ignores both ChkViewAll and
    ''' the search text. Otherwise a checked ChkViewAll lists every row. Failing both, the query is
    ''' filtered by customer when there is one, and by the prefix cFData on column cWhich when that
    ''' is given. For example, cFData "AB" and cWhich "plateno" add " AND PLATENO Like " +
    ''' PrepareStr("AB%") + " ORDER BY PLATENO". If cWhich names none of the five columns, the query
    ''' keeps its filter but has no ORDER BY.
    ''' </summary>
    Private Sub OpenDatabases(ByVal lCustAll As Boolean)
        Dim lTryAgain As Boolean = True
        Dim DataAdapter As VistaDBDataAdapter
        Dim Ds      As New DataSet
        Dim [cStr]  As String
        Dim cFind   As String
        Dim cFilter As String
        Dim cSort   As String

        [cStr] = "CUST_ID, UNITNO, MAKE, MODEL, PLATENO, VEH_ID, REGNO, SIXID, MVDATE, INVDATE, TRUCKID, DECAL"
        ' The loop ends when Fill and binding both succeed or on Cancel. After an error the
        ' message is shown and on Retry the same query runs again.
        Do While lTryAgain
            Try
                If lCustAll Then
                    ' Trimming before FillInSpace means the field can be padded again on every
                    ' call without growing, since Load has already padded it once.
                    cCustId = cCustId.Trim()
                    cCustId = FillInSpace(cCustId.ToString, 20)
                    cFilter = ""
                    cFilter = "SELECT " + [cStr] + " FROM TRUCK Where CUST_ID = " + PrepareStr(cCustId.ToString)
                    cSort   = cFilter + " ORDER BY UNITNO"
                ElseIf ChkViewAll.Checked Then
                    cSort = "SELECT " + [cStr] + " FROM TRUCK ORDER BY CUST_ID, UNITNO"
                Else
                    If cCustId.Trim().Length > 0 Then
                        cCustId = cCustId.Trim()
                        cCustId = FillInSpace(cCustId.ToString, 20)
                        cFilter = ""
                        cFilter = "SELECT " + [cStr] + " FROM TRUCK Where CUST_ID = " + PrepareStr(cCustId.ToString)
                        cSort   = cFilter
                        cFind   = cFData.Trim()
                        If cFind.Length > 0 Then
                            ' The trailing % turns the search text into a prefix match for Like.
                            cFind = cFind + "%"
                            If cWhich = "UNITNO" Then
                                cSort = cFilter + " AND UNITNO Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY UNITNO"
                            End If
                            If cWhich = "PLATENO" Then
                                cSort = cFilter + " AND PLATENO Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY PLATENO"
                            End If
                            If cWhich = "SIXID" Then
                                cSort = cFilter + " AND SIXID Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY SIXID"
                            End If
                            If cWhich = "VEH_ID" Then
                                cSort = cFilter + " AND VEH_ID Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY VEH_ID"
                            End If
                            If cWhich = "REGNO" Then
                                cSort = cFilter + " AND REGNO Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY REGNO"
                            End If
                        Else
                            cSort = cFilter + " ORDER BY UNITNO"
                        End If
                    Else
                        ' With no customer id, the same column search runs over all customers,
                        ' using WHERE instead of AND.
                        cFilter = "SELECT " + [cStr] + " FROM TRUCK"
                        cSort   = cFilter
                        cFind   = cFData.Trim()
                        If cFind.Length > 0 Then
                            cFind = cFind + "%"
                            If cWhich = "UNITNO" Then
                                cSort = cFilter + " WHERE UNITNO Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY UNITNO"
                            End If
                            If cWhich = "PLATENO" Then
                                cSort = cFilter + " WHERE PLATENO Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY PLATENO"
                            End If
                            If cWhich = "SIXID" Then
                                cSort = cFilter + " WHERE SIXID Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY SIXID"
                            End If
                            If cWhich = "VEH_ID" Then
                                cSort = cFilter + " WHERE VEH_ID Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY VEH_ID"
                            End If
                            If cWhich = "REGNO" Then
                                cSort = cFilter + " WHERE REGNO Like " + PrepareStr(cFind.ToString)
                                cSort = cSort + " ORDER BY REGNO"
                            End If
                        Else
                            cSort = cFilter + " ORDER BY CUST_ID, UNITNO"
                        End If
                    End If
                End If

                DataAdapter = New VistaDBDataAdapter
                DataAdapter.SelectCommand = New VistaDBCommand(cSort.ToString(), TConn)

                DataAdapter.Fill(Ds, "TRUCK")
                ' Ds is new on each call, so the grid is rebound to fresh data rather than merged
                ' with earlier rows.
                DbGTruck.SetDataBinding(Ds, "TRUCK", True)
                lTryAgain = False
                DataAdapter.Dispose()
            Catch Exc As Exception
                ' On Cancel the loop ends and the grid keeps whatever binding it had before this
                ' call.
                If MsgBox(Exc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Vehicle Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                End If
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Called with False while an EditTruck dialog is open and with True afterwards. BtnAdd is only
    ''' touched when there is a customer id, so it stays disabled when Load turned it off.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        BtnEdit.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnSelect.Enabled = lSet
        BtnExit.Enabled = lSet
        If cCustId.Length > 0 Then
            BtnAdd.Enabled = lSet
        End If
    End Sub

    Private Sub LookTruck_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' lColChg is set only by the grid's ColMove and ColResize events, so the prompt appears
        ' only after the user has changed the layout.
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGTruck.SaveLayout(ReturnUserDataPath() + "SCHTRUCK.txt")
                SaveGridLayOut("SCHTRUCK")
            End If
        End If
        lDClick   = False
        lColChg   = False
        cCustId = Nothing
        cWhich    = Nothing
        cFData    = Nothing
        cReturn   = Nothing
    End Sub

    Private Sub LookTruck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so Enter pressed in any control but the grid moves focus on as Tab would.
        If e.KeyCode = Keys.Enter AndAlso Not DbGTruck.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub LookTruck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnAdd,     "Add New Customer Vehicle Record")
        ToolTip.SetToolTip(BtnEdit,    "Edit Customer Vehicle Record Selected")
        ToolTip.SetToolTip(BtnSelect,  "Select Highlighted Vehicle Record and Exit")
        ToolTip.SetToolTip(BtnExit,    "Close and Exit Customer Vehicle Search/Browse Screen")
        ToolTip.SetToolTip(BtnBrowse,  "View All Customer Vehicle Records")
        lDClick = False
        ' The id is upper-cased and padded to width 20 once here. OpenDatabases then uses it in
        ' that form in its CUST_ID comparison.
        cCustId = cCustId.Trim().ToUpper()
        If cCustId.Length > 0 Then
            cCustId = FillInSpace(cCustId.ToString, 20)
        Else
            BtnAdd.Enabled = False
        End If
        ' This call passes False, so the first listing follows ChkViewAll and the constructor's
        ' search values.
        OpenDatabases (False)
        ' Cleared after the data is bound, so that only later column moves or resizes trigger the
        ' save prompt on close.
        lColChg = False
        If ExistGridLayout("SCHTRUCK") Then
            DbGTruck.LoadLayout(ReturnUserDataPath().ToString + "SCHTruck.txt")
        End If
        DbGTruck.FilterBar = True
        SetFilterEscapeChar(DbGTruck)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim TruckId As EditTruck

        ' Without write access to customer maintenance, the button does nothing.
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            TruckId = New EditTruck(0L, cCustId.ToString, True, "ADD")
            BtnSet(False)
            If TruckId.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                OpenDatabases(False)
                ' The row to highlight is taken from iTruckId, not from a value this method sets.
                HighlightRec(iTruckId)
            End If
            BtnSet(True)
            TruckId.Dispose()
        End If
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases(True)
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        Dim nRec As Long
        Dim cCust As String
        Dim TruckId As EditTruck

        ' A negative Bookmark means no current row, so there is no record to edit.
        If DbGTruck.Bookmark < 0 Then
            Exit Sub
        End If
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            ' Grid columns 10 (TRUCKID) and 0 (CUST_ID) are read by index as the record id and the
            ' customer value. HighlightRec and BtnSelect_Click use the same indexes, so all of them
            ' must stay in step with the grid's column collection. Val turns non-numeric text into 0.
            nRec = CLng(Val(DbGTruck(DbGTruck.Bookmark, 10).ToString()))
            cCust = DbGTruck(DbGTruck.Bookmark, 0).ToString()
            TruckId = New EditTruck(nRec, cCust.ToString, False, "EDIT")
            BtnSet(False)
            If TruckId.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                OpenDatabases(False)
                HighlightRec(nRec)
            End If
            BtnSet(True)
            TruckId.Dispose()
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Exit returns a single space in iStrData and DialogResult No, so the caller can tell it
        ' apart from a selection.
        iStrData = " "
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' The result is OK even when no row is current; in that case iStrData stays a single space.
    ''' </summary>
    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        iStrData = " "
        If DbGTruck.Bookmark >= 0 Then
            ' cReturn was trimmed and upper-cased in the constructor, so any casing of TRUCKID
            ' matches. Any other value returns column 0.
            If cReturn.Trim() = "TRUCKID" Then
                ' Val turns the id text into a number. For example, "  42" becomes "42", and text
                ' that is not numeric becomes "0".
                iStrData = CStr(Val(DbGTruck(DbGTruck.Bookmark, 10).ToString()))
            Else
                iStrData = DbGTruck(DbGTruck.Bookmark, 0).ToString().Trim()
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DbGTruck_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGTruck.ColMove
        lColChg = True
    End Sub

    Private Sub DbGTruck_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGTruck.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' lDClick is set by MouseUp only over the data area, so a double-click on headers or scroll
    ''' bars does not select. It is cleared after each double-click.
    ''' </summary>
    Private Sub DbGTruck_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGTruck.DoubleClick
        If lDClick Then
            BtnSelect_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGTruck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGTruck.KeyDown
        ' Enter inside the grid selects the current row, while the form's KeyDown leaves it alone
        ' because the grid holds focus.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGTruck_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGTruck.MouseUp
        If DbGTruck.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' The search starts one row after the current row, wraps around, and stops when it comes back
    ''' to the start. For example, with 5 rows and current row 3, it checks rows 4, 0, 1 and 2. If
    ''' no row matches, or only the current row does, the row ends where it began. With a single
    ''' row, no row is checked.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nMax   As Integer = DbGTruck.Splits(0).Rows.Count
        Dim nStRec As Integer = DbGTruck.Row
        Dim nLoop  As Integer

        If nMax > 0 Then
            nLoop = ((nStRec + 1) Mod nMax)
            While (nLoop <> nStRec)
                If CLng(DbGTruck(nLoop, 10)) = nCode Then
                    Exit While
                End If
                nLoop = (nLoop + 1) Mod nMax
            End While
            DbGTruck.Row = nLoop
        End If
    End Sub

    Private Sub ChkViewAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkViewAll.CheckedChanged
        OpenDatabases(False)
    End Sub

    Private Sub DbGTruck_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTruck.FormatText
        Dim nRowNo As Integer = e.Row

        ' The SELECT yields columns 0 to 11, so index 12 lies beyond the queried fields. It shows
        ' each row's 1-based position; for example, row 0 shows "1".
        If e.ColIndex = 12 Then
            e.Value = CStr(nRowNo + 1)
        End If
    End Sub

End Class
