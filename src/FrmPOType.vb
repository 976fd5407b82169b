' Maintains the POTYPE table of purchase-order type codes and their descriptions through a grid
' and two edit boxes. Two data paths run side by side: OpenDatabases runs a SQL query into a fresh
' DataSet bound to the grid for browsing, while the TPOTTable handle opened at load finds,
' inserts, posts and unlocks single rows. Grid events copy the current row's first column into
' cPoType and call LoadPOTypeRec to fill the boxes. Add and Edit switch into edit mode through
' BtnSet, and Save or Cancel switch back; Save requeries and moves the grid to the saved code.
' Option Compare Text makes the = comparisons on strings here case-insensitive.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
Imports System.ComponentModel
Imports VistaDB.DDA

Public Class FrmPOType

    ''' <summary>
    ''' Code of the record to show or save, taken from grid column 0 and trimmed, upper-cased and
    ''' padded to 20 characters before each Find.
    ''' </summary>
    Private cPoType As String
    ''' <summary>
    ''' True from Add until Save or Cancel; it makes LoadPOTypeRec blank the boxes and makes Save
    ''' insert rather than find an existing row.
    ''' </summary>
    Private lNewRec As Boolean
    ''' <summary>
    ''' Set by TxtTypeCode validation for a blank or duplicate code; Save refuses to run while it is
    ''' True.
    ''' </summary>
    Private lAddErr As Boolean
    Private dsPOType As DataSet
    ''' <summary>
    ''' Set by MouseUp only when the button is released over the grid's data area; DoubleClick
    ''' closes the form only while it is set.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Record-level handle opened in Load and closed in FormClosing; every Find, Insert, Post and
    ''' Unlock in this form goes through it.
    ''' </summary>
    Private TPOTTable As IVistaDBTable
    '********************************************************************************************
    '
    '   Procedure:  OpenDatabases

    Private Sub OpenDatabases(ByVal cSearch As String)
        Dim lOpened As Boolean
        Dim cStartKey As String
        Dim TPOTDBAdapt As VistaDBDataAdapter

        lOpened = True
        cStartKey = cSearch.ToString.Trim.ToUpper
        ' lOpened is cleared after a successful fill and bind, or when the user cancels. Any
        ' exception shows the message and, on Retry, the whole query is run again.
        Do While lOpened
            Try
                TPOTDBAdapt = New VistaDBDataAdapter
                If cStartKey.ToString.Trim.Length > 0 Then
                    ' The trailing % makes LIKE match every code that starts with the typed text,
                    ' and the value goes in as a parameter.
                    cStartKey = cStartKey.ToString.Trim & "%"
                    TPOTDBAdapt.SelectCommand = New VistaDBCommand("SELECT * FROM POTYPE WHERE TYPECODE LIKE @TypeCode ORDER BY TYPECODE", TConn)
                    TPOTDBAdapt.SelectCommand.Parameters.AddWithValue("@TypeCode", cStartKey.ToString)
                Else
                    TPOTDBAdapt.SelectCommand = New VistaDBCommand("SELECT * FROM POTYPE ORDER BY TYPECODE", TConn)
                End If
                dsPOType = New DataSet
                TPOTDBAdapt.Fill(dsPOType, "POTYPE")
                DbGPOType.SetDataBinding(dsPOType, "POTYPE", True)
                lOpened = False
                TPOTDBAdapt.Dispose()
                ' A negative Bookmark means the query returned no rows, so cPoType is cleared
                ' rather than left holding the previous record's code.
                If DbGPOType.Bookmark < 0 Then
                    cPoType = ""
                    Call LoadPOTypeRec()
                Else
                    cPoType = DbGPOType.Item(DbGPOType.Bookmark, 0).ToString
                    Call LoadPOTypeRec()
                End If
            Catch ex As Exception
                ' Retry leaves lOpened True and the loop runs the query again; Cancel leaves the
                ' grid with whatever it was bound to before.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "PO (Purchase Order) Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOpened = False
                End If
            End Try
        Loop

    End Sub
    '********************************************************************************************
    '
    '   Procedure:  LoadPOTypeRecord

    Private Sub LoadPOTypeRec()

        If lNewRec Then
            TxtTypeCode.Text = ""
            TxtDescript.Text = ""
        Else
            cPoType = cPoType.ToString.Trim.ToUpper
            ' Padding keeps the key at the same 20-character width used by every Find on this
            ' index in this form.
            If cPoType.ToString.Length < 20 Then
                cPoType = FillInSpace(cPoType.ToString, 20)
            End If
            If TPOTTable.Find("TYPECODE:" & PrepareStr(cPoType.ToString), "POTYPE_TYPECODE", False, False) Then
                TxtTypeCode.Text = GetStrData(TPOTTable, "TypeCode").ToString.Trim
                TxtDescript.Text = GetStrData(TPOTTable, "Descript").ToString.Trim
            Else
                TxtTypeCode.Text = ""
                TxtDescript.Text = ""
            End If
        End If
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  BtnSet

    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        DbGPOType.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        BtnBrowse.Enabled = Not lSet
        TxtTypeCode.Enabled = lSet
        TxtDescript.Enabled = lSet
    End Sub

    '********************************************************************************************
    '
    '   Form Closing
    '
    Private Sub FrmPOType_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                        Handles Me.FormClosing

        ' Clears the form's state, disposes the last DataSet and closes the table handle before
        ' disposing it.
        cPoType = Nothing
        lNewRec = False
        lAddErr = False
        dsPOType.Dispose()
        lDClick = False
        TPOTTable.Close()
        TPOTTable.Dispose()
        GC.Collect()
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  FrmPOType_KeyDown
    '

    Private Sub FrmPOType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                        Handles MyBase.KeyDown
        ' Outside the grid, Enter moves focus like Tab; inside the grid, the grid's own KeyDown
        ' turns Enter into Edit.
        If e.KeyCode = Keys.Enter AndAlso Not DbGPOType.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  FrmPOType_Load

    Private Sub FrmPOType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles MyBase.Load

        ' Must run before OpenDatabases, because LoadPOTypeRec, which it calls, uses this handle
        ' for Find.
        TPOTTable = OpenOneFile("POTYPE")
        ToolTip.SetToolTip(TxtTypeCode, "Enter PO (Purchase Order) Type")
        ToolTip.SetToolTip(BtnAdd, "Add New PO (Purchase Order) Type Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected PO (Purchase Order) Type Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected PO (Purchase Order) Type Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit PO (Purchase Order) Type Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All PO (Purchase Order) Type Records")
        ToolTip.SetToolTip(TxtDescript, "Enter PO (Purchase Order) Type Description")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to PO (Purchase Order) Type Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")
        cPoType = ""
        lDClick = False
        lNewRec = False
        BtnSet(False)
        ' A single space trims to empty, so the first load lists every record.
        Call OpenDatabases(" ")
        ' The filter bar is switched on after the first bind; each filter then reloads the boxes
        ' through AfterFilter.
        DbGPOType.FilterBar = True
        SetFilterEscapeChar(DbGPOType)
        Cursor.Current = Cursors.Default

    End Sub
    '*******************************************************************************************
    '
    '   Procedure:  BtnAdd_Click

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Write access is needed; lNewRec is set before LoadPOTypeRec so that the boxes come up
        ' blank.
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            BtnSet(True)
            lNewRec = True
            lAddErr = False
            Call LoadPOTypeRec()
            TxtTypeCode.Focus()
        End If
    End Sub
    '*******************************************************************************************
    '
    '   Procedure:  BtnBrowse_Click

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click

        ' Requeries the full table, which drops any prefix search made through TxtSchCode.
        Call OpenDatabases(" ")
    End Sub
    '*******************************************************************************************
    '
    '   Button: Cancel.
    '

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' With lNewRec cleared, LoadPOTypeRec reloads the code still held in cPoType, so a
        ' cancelled Add shows the previously selected record again.
        lNewRec = False
        Call LoadPOTypeRec()
        Call BtnSet(False)
    End Sub

    '*******************************************************************************************
    '
    '   Button Delete.
    '
    '********************************************************************************************
    '
    '   Procedure:  BtnDel_Click

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim [cType] As String

        ' Cleared so that the reload after deletion reads a record instead of blanking the boxes.
        lNewRec = False
        If DbGPOType.Bookmark >= 0 Then
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                If MsgBox("Delete PO (Purchase Order) Type Record Selected?", MsgBoxStyle.YesNo, "Delete PO (Purchase Order) Type Record") = MsgBoxResult.Yes Then
                    [cType] = DbGPOType.Item(DbGPOType.Bookmark, 0).ToString.Trim
                    ' Padded to 20 characters, matching the key width used for POTYPE lookups in
                    ' this form.
                    If [cType].ToString.Length < 20 Then [cType] = FillInSpace([cType].ToString, 20)
                    If CheckIfRecordExists("PO", "TYPECODE", "", "", [cType].ToString, "", "") Then
                        MsgBox("PO (Purchase Order) Type Linked to PO (Purchase Order) Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete PO (Purchase Order) Type Record")
                        Exit Sub
                    End If
                    Call DeleteStringRecordFromTable("POTYPE", "TYPECODE", "", "", [cType].ToString, "", "")
                    Call OpenDatabases(" ")
                    If DbGPOType.Bookmark < 0 Then
                        cPoType = ""
                        Call LoadPOTypeRec()
                    Else
                        cPoType = DbGPOType.Item(DbGPOType.Bookmark, 0).ToString
                        Call LoadPOTypeRec()
                    End If
                    MsgBox("PO (Purchase Order) Type Record Deleted!", MsgBoxStyle.Critical, "Delete PO (Purchase Order) Type Record")
                End If
            End If
        End If
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  BtnEdit_Click

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click

        ' cPoType is taken from the grid before the access check, and lAddErr is cleared because
        ' the code box stays disabled, so its validation cannot run during an edit.
        If DbGPOType.Bookmark >= 0 Then
            cPoType = DbGPOType.Item(DbGPOType.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                lNewRec = False
                lAddErr = False
                Call LoadPOTypeRec()
                BtnSet(True)
                TxtTypeCode.Enabled = False
                TxtDescript.Focus()
            End If
        End If
    End Sub
    '*******************************************************************************************
    '
    '   Button:  Exit.
    '
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    '****************************************************************************************************
    '
    ' PROCEDURE :  BtnSave_Click
    '
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim cTypeCode As String

        ' Holds the result of the last TxtTypeCode validation, so a blank or duplicate code blocks
        ' the insert.
        If lAddErr Then
            MsgBox("Error in PO (Purchase Order) Type Code.  Please Re-Enter PO (Purchase Order) Type", MsgBoxStyle.Critical, "Add PO (Purchase Order) Type Record")
            Exit Sub
        Else
            If lNewRec Then
                TPOTTable.Insert()
            Else
                cPoType = cPoType.ToString.Trim.ToUpper
                If cPoType.ToString.Length < 20 Then
                    cPoType = FillInSpace(cPoType.ToString, 20)
                End If
                '
                '  Must find Record as it might have been deleted
                '
                If Not TPOTTable.Find("TYPECODE:" & PrepareStr(cPoType.ToString), "POTYPE_TYPECODE", False, False) Then
                    MsgBox("PO (Purchase Order) Type Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to PO (Purchase Order) Type Record")
                    Exit Sub
                Else
                    If Not LockRecord(TPOTTable, "PO (Purchase Order) Type rRecord") Then
                        MsgBox("PO (Purchase Order) Type record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to PO (Purchase Order) Type Record")
                        Exit Sub
                    End If
                End If
            End If
            cTypeCode = TxtTypeCode.Text.ToString
            ' Stored trimmed and upper-case, the same form LoadPOTypeRec uses to search.
            TPOTTable.PutString("TypeCode", TxtTypeCode.Text.ToString.Trim.ToUpper)
            TPOTTable.PutString("Descript", TxtDescript.Text.ToString.Trim)
            TPOTTable.Post()
            ' Releases the lock on the current row, which after Post is either the inserted row or
            ' the one LockRecord locked.
            TPOTTable.Unlock(TPOTTable.CurrentRow.RowId)
            cPoType = TxtTypeCode.Text.ToString
            BtnSet(False)
            lNewRec = False
            Call OpenDatabases(" ")
            ' The code is passed as typed; HighlightRec trims it, and Option Compare Text lets
            ' "net30" match the stored "NET30".
            Call HighlightRec(cTypeCode.ToString)
        End If
    End Sub

    '********************************************************************************************
    '
    '   Procedure:  DbGPOType_AfterFilter Event

    Private Sub DbGPOType_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) _
                                            Handles DbGPOType.AfterFilter

        ' The filter may remove the previous current row, so the boxes are reloaded from the new
        ' one, or blanked when nothing is left.
        If DbGPOType.Bookmark < 0 Then
            cPoType = ""
            Call LoadPOTypeRec()
        Else
            cPoType = DbGPOType.Item(DbGPOType.Bookmark, 0).ToString
            Call LoadPOTypeRec()
        End If
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  DbGPOType_AfterSort Event

    Private Sub DbGPOType_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) _
                                            Handles DbGPOType.AfterSort

        ' Sorting can put a different record under the current row, so the boxes are reloaded the
        ' same way as after filtering.
        If DbGPOType.Bookmark < 0 Then
            cPoType = ""
            Call LoadPOTypeRec()
        Else
            cPoType = DbGPOType.Item(DbGPOType.Bookmark, 0).ToString
            Call LoadPOTypeRec()
        End If
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  DbGPOType_DoubleClick

    Private Sub DbGPOType_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
                                        Handles DbGPOType.DoubleClick

        ' lDClick comes from the MouseUp of the first click; a double-click on a header or scroll
        ' bar leaves it False and does not close the form.
        If lDClick = True Then
            Call BtnExit_Click(sender, e)
        End If
        ' Cleared every time, so each double-click needs a fresh MouseUp over the data area.
        lDClick = False
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  DbGPOType_KeyDown
    '

    Private Sub DbGPOType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                    Handles DbGPOType.KeyDown
        ' Enter in the grid opens the selected record for editing, and the key is marked handled
        ' first.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Call BtnEdit_Click(sender, e)
        End If
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  DbGPOType_MouseUp
    '

    Private Sub DbGPOType_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                                        Handles DbGPOType.MouseUp

        Dim nPoint As PointAtEnum

        nPoint = DbGPOType.PointAt(e.X, e.Y)
        ' Only a release inside the data cells arms the double-click close.
        If nPoint = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  DbGPOType_RowColChange Event

    Private Sub DbGPOType_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) _
                                        Handles DbGPOType.RowColChange
        Dim nLastRow As Integer
        Dim nCurRow As Integer

        nLastRow = e.LastRow
        nCurRow = DbGPOType.Row
        ' The record is reloaded only when the row number changes, so moving across columns in the
        ' same row does not repeat the Find.
        If DbGPOType.Bookmark < 0 Then
            cPoType = ""
            Call LoadPOTypeRec()
        Else
            If nCurRow <> nLastRow Then
                cPoType = DbGPOType.Item(DbGPOType.Bookmark, 0).ToString
                Call LoadPOTypeRec()
            End If
        End If
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  Highlight Record

    Private Sub HighlightRec(ByVal cCode As String)
        Dim nRows As Integer
        Dim nStartRow As Integer
        Dim nCurRow As Integer

        nRows = DbGPOType.Splits(0).Rows.Count
        ' An empty grid would make the Mod a division by zero, so the search returns at once.
        If nRows <= 0 Then Exit Sub
        nStartRow = DbGPOType.Row
        nCurRow = (nStartRow + 1) Mod nRows
        Do While nCurRow <> nStartRow
            If DbGPOType.Item(nCurRow, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                Exit Do
            End If
            nCurRow = (nCurRow + 1) Mod nRows
        Loop
        DbGPOType.Row = nCurRow
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  TxtSchCode_GotFocus

    Private Sub TxtSchCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
                                        Handles TxtSchCode.GotFocus
        ' Emptied on entry, so every search starts from a blank box.
        TxtSchCode.Text = ""
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  TxtSchCode_Validating

    Private Sub TxtSchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                        Handles TxtSchCode.Validating
        Dim cCode As String

        cCode = TxtSchCode.Text.ToString.Trim
        ' A blank search box leaves the grid as it is; any other text reruns the query as a prefix
        ' match.
        If cCode.ToString.Length > 0 Then
            OpenDatabases(cCode.ToString)
        End If
    End Sub
    '********************************************************************************************
    '
    '   Procedure:  TxtTypeCodeType_Validating

    Private Sub TxtTypeCodeType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                            Handles TxtTypeCode.Validating

        Dim cTypeCode As String

        cTypeCode = TxtTypeCode.Text.ToString.Trim.ToUpper
        lAddErr = False
        If cTypeCode.ToString.Length > 0 Then
            If cTypeCode.ToString.Length < 20 Then
                cTypeCode = FillInSpace(cTypeCode.ToString, 20)
            End If
            If TPOTTable.Find("TYPECODE:" & PrepareStr(cTypeCode.ToString), "POTYPE_TYPECODE", False, False) Then
                MsgBox("PO (Purchase Order) Type already on file!", MsgBoxStyle.Critical, "PO (Purchase Order) Type Code Validation")
                TxtTypeCode.Text = ""
                lAddErr = True
            Else
                lAddErr = False
            End If
        Else
            MsgBox("Blank PO (Purchase Order) Type Code. Please Enter a Unique PO (Purchase Order) Type Code", MsgBoxStyle.Critical, "PO (Purchase Order) Type Code Validation")
            lAddErr = True
        End If

    End Sub
    '********************************************************************************************
    '
    '   Procedure: DbGPOType_FormatText
    Private Sub DbGPOType_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPOType.FormatText
        ' Column 2 shows a 1-based row number instead of its bound value, so e.Row 0 displays "1".
        If e.ColIndex = 2 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
