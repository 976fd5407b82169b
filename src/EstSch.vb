' Estimates are searched and picked in a dialog that queries the ESTIMATE table by customer code,
' company name prefix, phone prefix or a block of estimate numbers, and shows the rows in DbGEst.
' Each search field's Validating handler clears the other fields and calls OpenDatabases with a
' mode keyword. OpenDatabases builds the SQL, records in cInd which ordering it used, and rebinds
' the grid. Select returns the chosen estimate number and cInd through iEstimateNum and iRetData
' with an OK result. Moving or resizing grid columns sets a flag so the layout can be saved on
' close.
Option Compare Text
Imports System.Data
Imports System.ComponentModel
Imports DRALEVO.SysFunc
Imports DRALEVO.SysVar
Imports VistaDB.Provider
Imports C1.Win.C1TrueDBGrid
Public Class EstSch
    ''' <summary>
    ''' Starting estimate number from the constructor; it seeds C1NSchEst and is returned when no
    ''' grid row is bookmarked.
    ''' </summary>
    Dim nEstNum As Long
    ''' <summary>
    ''' Label of the ordering used by the last search, handed back to the caller through iRetData.
    ''' </summary>
    Dim cInd As String
    ''' <summary>
    ''' lDClick is True only while the last mouse-up landed on grid data; lColChg marks an unsaved
    ''' layout change.
    ''' </summary>
    Dim lDClick, lColChg As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend Sub New(ByVal nNum As Long, ByVal cSort As String)
        MyClass.New()
        Me.nEstNum = nNum
        Me.cInd = cSort.ToString
    End Sub

    ''' <summary>
    ''' cWhich picks the query mode, and comparisons are case-insensitive under Option Compare Text.
    ''' A blank or whitespace cSearch ignores the mode and lists every estimate by CUST_ID.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim nVar As String
        Dim cString As String = ""
        Dim cSearchFor As String
        ' This local nEstNum hides the field, so the range search never changes the number the
        ' form was opened with.
        Dim nEstNum, nEstnum2 As Long
        Dim cParam As String = Nothing
        Dim EstSch As New DataSet

        Cursor.Current = Cursors.WaitCursor

        cSearchFor = "CUST_ID, ESTNUM, COMPANY, ESTDATE, TOTAL, PHONE, UNITNO, PLATENO, REGNO, VEH_ID"
        nVar = cSearch.ToString.Trim.ToUpper

        Try
            If nVar.ToString.Trim.Length > 0 Then
                If cWhich = "CODE" Then
                    ' The appended % makes LIKE a prefix match, so "AB" finds every code starting
                    ' with AB.
                    nVar = nVar.ToString.Trim & "%"
                    cString = "SELECT " & cSearchFor & " FROM ESTIMATE WHERE CUST_ID LIKE @SEARCH" &
                              " ORDER BY CUST_ID"
                    cParam = nVar.ToString
                    cInd = "ESTIMATE_CUSTEST"
                End If

                If cWhich = "ESTNUM" Then

                    ' This mode reads the number control and not cSearch, so callers only need a
                    ' non-blank cSearch. For 1000 the query covers estimates 1000 to 1075.
                    nEstNum = CType(C1NSchEst.Value, Long)
                    nEstnum2 = 75

                    nEstnum2 = nEstNum + nEstnum2

                    cString = "SELECT " & cSearchFor & " FROM ESTIMATE WHERE ESTNUM >= " & CStr(nEstNum) &
                              " AND ESTNUM <= " & CStr(nEstnum2) & " ORDER BY ESTNUM"

                    cInd = "ESTIMATE_ESTNUM"
                End If

                If cWhich = "NAME" Then
                    nVar = nVar.ToString.Trim & "%"

                    ' Both sides are upper case, since nVar was uppercased above, so a name
                    ' matches whatever case is stored.
                    cString = "SELECT " & cSearchFor & " FROM ESTIMATE WHERE UPPER(COMPANY) LIKE @SEARCH" &
                              " ORDER BY COMPANY"
                    cParam = nVar.ToString

                    cInd = "ESTIMATE_COMPANY"
                End If

                If cWhich = "PHONE" Then
                    nVar = nVar.ToString.Trim & "%"
                    cString = "SELECT " & cSearchFor & " FROM ESTIMATE WHERE (PHONE LIKE @SEARCH)" &
                              " ORDER BY PHONE"
                    cParam = nVar.ToString
                    cInd = "ESTIMATE_PHONE"
                End If
            Else
                cString = "SELECT " & cSearchFor & " FROM ESTIMATE ORDER BY CUST_ID"
                cInd = "ESTIMATE_CUSTEST"
            End If

            Dim daEstim As New VistaDBDataAdapter(cString.ToString, TConn)
            ' Only the LIKE modes set cParam; the number range is built into the SQL as plain
            ' digits.
            If cParam IsNot Nothing Then
                daEstim.SelectCommand.Parameters.AddWithValue("@SEARCH", cParam)
            End If
            daEstim.Fill(EstSch, "ESTIMATE")

            ' The True argument keeps the grid's existing columns, including a loaded layout,
            ' instead of rebuilding them from the table.
            DbGEst.SetDataBinding(EstSch, "ESTIMATE", True)
            daEstim.Dispose()

        Catch ex As Exception
            ' When a query fails, the message is shown and the grid keeps its previous rows.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Estimates Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub EstSch_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only if a column was moved or resized during this session.
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = vbYes Then
                DbGEst.SaveLayout(ReturnUserDataPath.ToString & "ESTSCH.txt")
                SaveGridLayOut("ESTSCH")
            End If
        End If

        nEstNum = Nothing
        cInd = Nothing
        lDClick = Nothing
        lColChg = Nothing
        GC.Collect()
    End Sub

    Private Sub EstSch_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Outside the grid, Enter moves focus like Tab; inside the grid, DbGEst_KeyDown handles
        ' Enter as Select.
        If e.KeyCode = Keys.Enter AndAlso Not DbGEst.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub EstSch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(C1NSchEst, "Enter Estimate Number you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(BtnSelect, "Select Highlighted Estimate and Exit search Screen")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Estimate Search Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Estimate records")

        lDClick = False
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        ' Without saved literals, Value holds digits only. A three-character value is therefore
        ' just an area code, which the GotFocus and Validating handlers rely on.
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = RetClientDefault("PHONE")
        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper

        C1NSchEst.Value = nEstNum

        lColChg = False
        If ExistGridLayout("ESTSCH") Then
            DbGEst.LoadLayout(ReturnUserDataPath.ToString & "ESTSCH.txt")
        End If

        ' Str gives a leading space, for example " 0", which trims to "0". So the opening search
        ' always runs the number range, even for estimate 0.
        OpenDatabases(Str(nEstNum), "ESTNUM")
        DbGEst.FilterBar = True
        Call SetFilterEscapeChar(DbGEst)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        ' A single space trims to nothing, so Browse lists all estimates ordered by CUST_ID.
        OpenDatabases(" ", "CODE")
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        Dim nEstNum As Long

        ' Column 1 is ESTNUM in the selected field order, and Val turns the cell text into a
        ' number.
        If DbGEst.Bookmark >= 0 Then
            nEstNum = Val((DbGEst(DbGEst.Bookmark, 1)).ToString)
        Else
            nEstNum = Me.nEstNum
        End If

        iEstimateNum = nEstNum
        iRetData = cInd.ToString
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub C1NSchEst_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NSchEst.Validating
        ' The other fields reset this control to 0, so leaving it unchanged after another search
        ' does not re-run the range query.
        If CType(C1NSchEst.Value, Long) > 0 Then
            TxtSchId.Text = ""
            TxtSchName.Text = ""
            TdbPhone.Clear()
            OpenDatabases("ESTNUM", "ESTNUM")
        End If
    End Sub

    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.GotFocus
        ' Puts the caret after a prefilled area code so typing continues with the local number.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then
            TdbPhone.SelectionStart = TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub

    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TdbPhone.Validating
        Dim nVar As String
        nVar = TdbPhone.Value.ToString.Trim

        ' More than three digits means something beyond the default area code was entered.
        If nVar.ToString.Length > 3 Then
            C1NSchEst.Value = 0
            TxtSchId.Text = ""
            TxtSchName.Text = ""
            OpenDatabases(nVar.ToString, "PHONE")
        End If
    End Sub

    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtSchId.Validating
        Dim nVar As String
        nVar = TxtSchId.Text.ToString.Trim

        If nVar.ToString.Length > 0 Then
            C1NSchEst.Value = 0
            TxtSchName.Text = ""
            TdbPhone.Clear()
            OpenDatabases(nVar.ToString, "CODE")
        End If
    End Sub

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtSchName.Validating
        Dim nVar As String
        nVar = TxtSchName.Text.ToString.Trim

        If nVar.ToString.Length > 0 Then
            C1NSchEst.Value = 0
            TxtSchId.Text = ""
            TdbPhone.Clear()
            OpenDatabases(nVar.ToString, "NAME")
        End If
    End Sub

    '*****DBGRID events below ONLY unless specified

    Private Sub DbGEst_ColMove(ByVal sender As Object, ByVal e As ColMoveEventArgs) Handles DbGEst.ColMove
        lColChg = True
    End Sub

    Private Sub DbGEst_ColResize(ByVal sender As Object, ByVal e As ColResizeEventArgs) Handles DbGEst.ColResize
        lColChg = True
    End Sub

    Private Sub DbGEst_DoubleClick(ByVal sender As System.Object, ByVal e As EventArgs) Handles DbGEst.DoubleClick
        ' A double-click selects only when the preceding mouse-up was on data, not on headers or
        ' the filter bar. The flag is cleared afterwards either way.
        If lDClick = True Then
            BtnSelect.Focus()
        End If
        lDClick = False
    End Sub

    Private Sub DbGEst_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGEst.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the grid selects the highlighted estimate straight away.
            e.Handled = True : BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGEst_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DbGEst.MouseUp
        If DbGEst.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGEst_FormatText(ByVal sender As Object, ByVal e As FormatTextEventArgs) Handles DbGEst.FormatText
        ' The query returns ten fields, indexes 0 to 9, so index 10 is a layout column with no
        ' bound data. It shows the 1-based row number.
        If e.ColIndex = 10 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
