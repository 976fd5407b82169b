' Provides a modal employee lookup that lists STAFF rows in a grid and filters them by ID prefix
' or last-name prefix. Each search path (load, Browse, the two search boxes, and the reload after
' Add or Edit) goes through OpenDatabases, which rebinds the grid to a fresh DataSet. Selecting a
' row puts its first-column ID into iStrData and closes the form with OK, while Exit puts " "
' there and returns No. Column moves or resizes set a flag so the grid layout can be saved on
' close. With Option Compare Text, string equality such as cWhich = "CODE" and the ID match in
' HighlightRec ignores case.
Option Compare Text

Partial Public Class LookEmp
    ''' <summary>
    ''' Initial ID prefix given by the caller; Load runs it as the first search.
    ''' </summary>
    Private cEmpId As String
    Private lDClick As Boolean
    ''' <summary>
    ''' Set by any column move or resize; FormClosing checks it to decide whether to offer saving
    ''' the layout.
    ''' </summary>
    Private lColChg As Boolean

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Friend Sub New(ByVal cCode As String)
        Me.New()
        cEmpId = cCode.ToString
    End Sub

    ''' <summary>
    ''' The search is trimmed, upper-cased and given a trailing %, so "smi" with "NAME" becomes
    ''' "SMI%" against UPPER(LASTNAME). A blank search such as the " " passed by Browse skips the
    ''' WHERE clause and lists every row by last name, whatever cWhich says.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim lOpened As Boolean = True
        Dim [cStr] As String, cStrF As String, cStrSql As String
        Dim tDs As System.Data.DataSet = New DataSet
        Dim tAdapt As VistaDB.Provider.VistaDBDataAdapter

        'SQL Query
        cStrF = "ID, LASTNAME, FIRSTNAME, ADDR1, CITY, PHONE, CELLNO, EMAIL"

        [cStr] = cSearch.ToString.Trim.ToUpper
        If [cStr].ToString.Trim.Length > 0 Then
            [cStr] = [cStr].ToString.Trim & "%"
            If cWhich = "CODE" Then
                cStrSql = "SELECT " & cStrF.ToString & " FROM STAFF WHERE ID LIKE " & PrepareStr([cStr].ToString) & " ORDER BY ID"
            Else
                cStrSql = "SELECT " & cStrF.ToString & " FROM STAFF WHERE UPPER(LASTNAME) LIKE " & PrepareStr([cStr].ToString) & " ORDER BY LASTNAME"
            End If
        Else
            cStrSql = "SELECT " & cStrF.ToString & " FROM STAFF ORDER BY LASTNAME"
        End If

' The Retry/Cancel loop depends on lOpened starting True. A successful fill clears it before the
' adapter is disposed.
Err_Trap:
        If lOpened Then
            Try
                tAdapt = New VistaDB.Provider.VistaDBDataAdapter
                tAdapt.SelectCommand = New VistaDB.Provider.VistaDBCommand(cStrSql.ToString, TConn)
                tAdapt.Fill(tDs, "STAFF")
                DbGEmp.SetDataBinding(tDs, "STAFF", True)
                lOpened = False
                tAdapt.Dispose()
            Catch exc As Exception
                If tAdapt IsNot Nothing Then tAdapt.Dispose()
                If MsgBox(exc.Message(), MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Employee Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOpened = False
                End If
            End Try
        End If

Exit_Sub:
        ' lOpened is cleared once the grid has been bound. A failed fill shows the message and
        ' clears it on Cancel; on Retry control jumps back to Err_Trap and runs the same query.
        If lOpened Then GoTo Err_Trap

    End Sub
    ''' <summary>
    ''' Turns the five command buttons on or off together while a child edit dialog is open.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnSelect.Enabled = lSet
    End Sub

    ''' <summary>
    ''' The layout is written both to EmpLook.txt under the user data path and through
    ''' SaveGridLayOut. Only the Yes answer saves it, and the flags are reset either way.
    ''' </summary>
    Private Sub LookEmp_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGEmp.SaveLayout(ReturnUserDataPath.ToString & "EmpLook.txt")
                SaveGridLayOut("EMPLOOK")
            End If
        End If
        cEmpId = Nothing
        lDClick = False
        lColChg = False
    End Sub
    Private Sub LookEmp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab outside the grid. Inside the grid it is left for DbGEmp_KeyDown,
        ' which selects the row.
        If e.KeyCode = System.Windows.Forms.Keys.Return AndAlso Not DbGEmp.ContainsFocus Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub


    Private Sub LookEmp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(TxtSchName, "Enter Employee Last Name you are looking for")
        ToolTip.SetToolTip(TxtSchCode, "Enter Employee ID you are looking for")
        ToolTip.SetToolTip(BtnSelect, "Select Employee Record Highlighted and Exit")
        ToolTip.SetToolTip(BtnAdd, "Add New Employee Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Employee Record Selected")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Employee Search / Browse Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Employee Records")

        lDClick = False

        TxtSchCode.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper

        TxtSchCode.Text = ""
        TxtSchName.Text = ""

        lColChg = False


        ' The saved layout is applied before the grid is first bound.
        If ExistGridLayout("EMPLOOK") Then
            DbGEmp.LoadLayout(ReturnUserDataPath.ToString & "EmpLook.txt")
        End If


        ' Lists IDs that start with the code passed to the constructor.
        OpenDatabases(cEmpId.ToString, "CODE")

        DbGEmp.FilterBar = True
        SetFilterEscapeChar(DbGEmp)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Runs only with write access to table maintenance. On OK the full list is reloaded and
        ' the row matching iRetVal is highlighted.
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            Dim nForm As EmpEdit

            nForm = New EmpEdit(" ", True)
            Call BtnSet(False)
            If nForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                OpenDatabases(" ", "CODE")
                HighlightRec(iRetVal.ToString)
            End If
            Call BtnSet(True)
            nForm.Dispose()
        End If

    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click

        OpenDatabases(" ", "CODE")

    End Sub

    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        Dim cCode As String
        Dim nForm As EmpEdit
        ' Bookmark below zero means no current row, so nothing is edited. The first column holds
        ' the ID, as in the query's field order.
        If DbGEmp.Bookmark >= 0 Then
            cCode = DbGEmp(DbGEmp.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                nForm = New EmpEdit(cCode.ToString, False)
                Call BtnSet(False)
                If nForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    OpenDatabases(" ", "CODE")
                    HighlightRec(iRetVal.ToString)
                End If
                nForm.Dispose()
                Call BtnSet(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaves iStrData as " " so the caller can tell that nothing was chosen.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        iStrData = " "
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        ' With no current row, iStrData keeps its earlier value but the result is still OK.
        If DbGEmp.Bookmark >= 0 Then
            iStrData = DbGEmp(DbGEmp.Bookmark, 0).ToString.ToString.Trim
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub DbGEmp_ColMove(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGEmp.ColMove
        lColChg = True
    End Sub

    Private Sub DbGEmp_ColResize(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGEmp.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' The select runs only if the preceding MouseUp landed in the data area. This stops
    ''' double-clicks on headers or the filter bar from choosing a row. The flag is cleared
    ''' afterwards.
    ''' </summary>
    Private Sub DbGEmp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGEmp.DoubleClick
        If lDClick = True Then
            BtnSelect_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGEmp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGEmp.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGEmp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGEmp.MouseUp
        If DbGEmp.PointAt(e.X, e.Y) = (C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea) Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub


    ''' <summary>
    ''' Searching by code empties the name box so only one criterion shows. An empty box leaves the
    ''' grid as it is.
    ''' </summary>
    Private Sub TxtSchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchCode.Validating
        Dim [cStr] As String

        [cStr] = TxtSchCode.Text.ToString.Trim

        If [cStr].ToString.Length > 0 Then
            TxtSchName.Clear()
            OpenDatabases([cStr].ToString, "CODE")
        End If
    End Sub

    ''' <summary>
    ''' Does the same for last name and empties the code box.
    ''' </summary>
    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim [cStr] As String

        [cStr] = TxtSchName.Text.ToString.Trim

        If [cStr].ToString.Length > 0 Then
            TxtSchCode.Clear()
            OpenDatabases([cStr].ToString, "NAME")
        End If
    End Sub

    ''' <summary>
    ''' Searches in a circle starting just after the current row. With 5 rows and current row 3, it
    ''' checks 4, 0, 1 and 2 and stops at 3, so when there is no match the current row stays
    ''' selected.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim iCtr As Integer
        Dim iMax1 As Integer
        Dim iCurRow As Integer

        iMax1 = DbGEmp.Splits(0).Rows.Count
        If iMax1 <= 0 Then Exit Sub
        iCurRow = DbGEmp.Row
        iCtr = (iCurRow + 1) Mod iMax1

        Do While iCtr <> iCurRow
            If DbGEmp(iCtr, 0).ToString.ToString.Trim = cCode.ToString.Trim Then Exit Do
            iCtr = (iCtr + 1) Mod iMax1
        Loop
        DbGEmp.Row = iCtr

    End Sub

    Private Sub DbGEmp_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGEmp.FormatText
        ' Column 8 follows the eight queried fields and shows a 1-based row number, so row 0
        ' displays "1".
        If e.ColIndex = 8 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
