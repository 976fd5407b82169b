' Shows one parts and core return header from the PARTRET table, with its detail lines from
' PARTRDET in the DbGPRet grid, and lets the user create or edit the header and add, edit or
' delete detail lines through the EditPRet dialog. Load opens the PARTRET table and fills the
' header through LoadPartRetRec, which must come first because it positions that table. In VIEW
' mode it also binds the grid through OpenDatabases. BtnSave writes the header through the same
' open table and rebinds the grid. The fields nRetNum, cStatus, cEditMode and lAdderr are shared
' by the handlers and decide which actions are allowed. With Option Compare Text, string
' comparisons such as cStatus = "OPEN" ignore case.
Option Compare Text

Imports C1.Win.C1Input
Imports C1.Win.C1TrueDBGrid
Imports System.ComponentModel
Imports C1.Win.C1Editor
Imports System.Data
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports C1.Win.C1Sizer

Public Class FrmRetPartDet
    ''' <summary>
    ''' Set by DbGPRet_MouseUp when the mouse is released on the row selector, and cleared by
    ''' DbGPRet_DoubleClick after each use.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set when a grid column is moved or resized, so FormClosing offers to save the layout.
    ''' </summary>
    Dim lColChg As Boolean
    ''' <summary>
    ''' Return number that keys the header and the detail query. For a new return, BtnSave replaces
    ''' it with the newly issued number.
    ''' </summary>
    Dim nRetNum As Long
    Dim lNewReturn As Boolean
    ''' <summary>
    ''' True when the last vendor validation found a blank or unknown code. BtnSave refuses to save
    ''' while it is set.
    ''' </summary>
    Dim lAdderr As Boolean
    ''' <summary>
    ''' Mode passed in ("VIEW", "EDIT", ...). LoadPartRetRec forces "VIEW" for a closed return.
    ''' </summary>
    Dim cEditMode As String
    ''' <summary>
    ''' Header status. "OPEN" is required to add or delete detail lines, and it makes BtnEdit open
    ''' lines in EDIT rather than VIEW mode.
    ''' </summary>
    Dim cStatus As String
    ''' <summary>
    ''' PARTRET table opened in Load and closed in FormClosing. Find positions it on the current
    ''' header row before any read or write.
    ''' </summary>
    Dim TPRETTable As IVistaDBTable


    Public Sub New(nRet As Long, lN As Boolean, cM As String)

        ' This call is required by the designer.
        InitializeComponent()
        nRetNum = nRet
        lNewReturn = lN
        ' Trimmed and uppercased so later comparisons with "VIEW" and "EDIT" are not thrown off by
        ' stray spaces.
        cEditMode = cM.ToString.Trim.ToUpper

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'search and select vendor code.
    Private Sub LookVendor()
        ' The lookup dialog returns its choice through this shared variable, so it is reset first
        ' and read back only on OK.
        SysVar.iStrData = " "

        Dim VendSup As New LookVend(TxtVendor.Text.ToString())

        If VendSup.ShowDialog() = DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString()
        End If

        VendSup.Dispose()
    End Sub


    Private Sub LoadPartRetRec()

        lAdderr = False
        LblVendor.ResetText()
        LblRetNum.ResetText()
        ' Defaults to OPEN, so a new return or a header that is not found still allows detail
        ' lines.
        cStatus = "OPEN"
        LblRetStatus.Text = "OPEN"

        If lNewReturn Then
            TxtVendor.Clear()
            C1DReturnDate.Value = Now.Date
            C1NAmount.Value = 0
            TxtNotes.Clear()
        Else

            ' The key is built as "RETNUM:" plus the number on index PARTRET_RETNUM, e.g. 42 gives
            ' "RETNUM:42". If nothing is found, the controls keep their cleared defaults.
            If TPRETTable.Find("RETNUM:" & nRetNum, "PARTRET_RETNUM", False, False) Then

                TxtVendor.Text = DBFOpen.GetStrData(TPRETTable, "Vendor").ToString.Trim
                If TPRETTable.Get("ReturnDate").IsNull Then
                    C1DReturnDate.Clear()
                Else
                    C1DReturnDate.Value = TPRETTable.Get("ReturnDate").Value
                End If
                TxtNotes.Text = DBFOpen.GetStrData(TPRETTable, "Notes").ToString.Trim
                C1NAmount.Value = DBFOpen.GetDoubleData(TPRETTable, "AMOUNT")

                LblRetNum.Text = DBFOpen.GetInt64Data(TPRETTable, "RetNum")
                Dim cAcct As String = DBFOpen.GetStrData(TPRETTable, "Vendor").ToString.Trim
                ' Padded with FillInSpace to width 20 before the name lookup, the same width
                ' TxtVendor_Validating uses.
                cAcct = SysFunc.FillInSpace(cAcct.ToString, 20)
                LblVendor.Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cAcct.ToString,
                                                                   "NAME", "").ToString.Trim

                LblRetStatus.Text = DBFOpen.GetStrData(TPRETTable, "RETSTATUS").ToString.Trim
                cStatus = DBFOpen.GetStrData(TPRETTable, "RETSTATUS").ToString.Trim

                ' A closed return is forced into VIEW, so Load disables header editing and opens
                ' the grid read-only.
                If DBFOpen.GetStrData(TPRETTable, "RETSTATUS").ToString.Trim = "CLOSED" Then
                    cEditMode = "VIEW"

                End If

                If cEditMode = "EDIT" Then
                    TxtVendor.Focus()
                End If
            End If

        End If
    End Sub

    Private Sub OpenDatabases()

        Dim rs As New DataSet
        Dim SQLStmt As String


        ' The parameterized query returns only this return's lines, sorted by part number.
        SQLStmt = "SELECT * FROM PARTRDET WHERE RETNUM = @RETNUM ORDER BY PARTNO"

        Cursor.Current = Cursors.WaitCursor

        Try
            Dim da As New VistaDBDataAdapter()
            da.SelectCommand = New VistaDBCommand(SQLStmt.ToString, SysVar.TConn)
            da.SelectCommand.Parameters.AddWithValue("@RETNUM", nRetNum)
            ' A new DataSet is filled on every call, so rebinding replaces the grid contents with
            ' a fresh read after each change.
            da.Fill(rs, "PARTRDET")
            DbGPRet.SetDataBinding(rs, "PARTRDET", True)
            da.Dispose()

        Catch ex As Exception
            ' On failure the error is shown and the grid keeps its previous binding.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts / Core Returns Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Toggles the header editing controls. Callers pair EnableDisable(False) with BtnSet(True) to
    ''' switch from header editing to working with detail lines.
    ''' </summary>
    Private Sub EnableDisable(lSet As Boolean)
        TxtVendor.Enabled = lSet
        C1DReturnDate.Enabled = lSet
        TxtNotes.Enabled = lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet

    End Sub

    ''' <summary>
    ''' Toggles the grid and the detail action buttons. They stay disabled while a header is being
    ''' edited or a child dialog is open.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        DbGPRet.Enabled = lSet
        BtnEdit.Enabled = lSet
        BtnAddNew.Enabled = lSet
        BtnDelete.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
    End Sub


    Private Sub FrmRetPartDet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' The layout is written to PRETDET.TXT under the user data path, and
                ' SaveGridLayOut is then called with the same layout name.
                DbGPRet.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "PRETDET.TXT")
                SysFunc.SaveGridLayOut("PRETDET")
            End If
        End If

        lDClick = Nothing
        lColChg = Nothing
        nRetNum = Nothing
        lNewReturn = Nothing
        lAdderr = Nothing
        cEditMode = Nothing
        cStatus = Nothing

        ' Releases the table opened in Load.
        TPRETTable.Close()
        TPRETTable.Dispose()

        GC.Collect()

    End Sub


    Private Sub FrmRetPartDet_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter acts as Tab on header fields. Inside the grid it is left to DbGPRet_KeyDown, which
        ' uses it to edit the selected line.
        If e.KeyCode = Keys.Enter AndAlso Not DbGPRet.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmRetPartDet_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Must run before LoadPartRetRec, which calls Find on this table.
        TPRETTable = DBFOpen.OpenOneFile("PARTRET")

        ToolTip.SetToolTip(BtnAddNew, "Add New Parts / Core Returns Detail.")
        ToolTip.SetToolTip(BtnEdit, "Edit Parts / Core Returns Highlighted (Selected)")
        ToolTip.SetToolTip(BtnPrint, "Print Parts / Core Returns Request")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Parts / Core Returns Detail Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Parts / Core Returns Detail records")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor (Part Supplier) this PO for. Press F5 or Double CLick to Browse")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes / remarks")
        ToolTip.SetToolTip(BtnSave, "Save Parts / Core Returns Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Changes or Additions")

        TxtVendor.CharacterCasing = CharacterCasing.Upper
        cStatus = ""
        ' Action buttons stay off until the header is saved or the form is in VIEW mode.
        BtnSet(False)
        LoadPartRetRec()
        lDClick = False
        lColChg = False

        If SysFunc.ExistGridLayout("PRETDET") Then
            DbGPRet.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "PRETDET.txt")
        End If


        ' In VIEW mode the header is locked and the detail grid is loaded at once. Other modes
        ' wait for BtnSave.
        If cEditMode = "VIEW" Then
            EnableDisable(False)
            BtnSet(True)
            OpenDatabases()
        End If

        DbGPRet.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGPRet)

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnAddNew_Click(sender As Object, e As EventArgs) Handles BtnAddNew.Click

        ' Lines can be added only to an open return, and only with write access.
        If cStatus = "OPEN" Then
            If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
                BtnSet(False)
                ' Reset so that a positive value after the dialog means EditPRet stored the id of
                ' the new line, which is then highlighted.
                SysVar.iRetDetId = 0
                Dim PartDet As New EditPRet(nRetNum, 0, True, "ADD")

                If PartDet.ShowDialog(Me) = DialogResult.OK Then
                    OpenDatabases()
                    If SysVar.iRetDetId > 0 Then
                        HighlightRec(SysVar.iRetDetId)
                    End If
                End If
                PartDet.Dispose()

                BtnSet(True)
            End If
        End If


    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        If lNewReturn Then
            DialogResult = DialogResult.No
        Else
            EnableDisable(False)
            BtnSet(True)
            OpenDatabases()
        End If
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Dim RetDetId As Int64

        ' A non-negative Bookmark means a grid row is selected.
        If DbGPRet.Bookmark >= 0 Then
            If cStatus = "OPEN" Then

                ' Grid column 9 holds the line id (RETDETID). Val turns its text into the number
                ' used for the delete.
                RetDetId = Val(DbGPRet(DbGPRet.Bookmark, 9).ToString)

                If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then

                    If MsgBox("Delete Highlighted Parts / Core Returns Detail record?", MsgBoxStyle.YesNo, "Delete Parts / Core Returns Detail Record from Returns Request #") = MsgBoxResult.Yes Then
                        DBFOpen.DeleteInt64RecordFromTable("PARTRDET", "RETDETID", RetDetId)
                        ' The header amount is recomputed from the remaining lines before the grid
                        ' is refreshed.
                        C1NAmount.Value = SysFunc.PartRetAmount(nRetNum)
                        OpenDatabases()
                        MsgBox("Parts / Core Returns Detail record Deleted.", MsgBoxStyle.Information, "Delete Parts / Core Returns Detail Record")
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        Dim RetDetId As Int64
        Dim cEdit As String
        If DbGPRet.Bookmark >= 0 Then
            RetDetId = Val(DbGPRet(DbGPRet.Bookmark, 9).ToString)


            ' Lines of a closed return are opened read-only.
            If cStatus = "OPEN" Then
                cEdit = "EDIT"
            Else
                cEdit = "VIEW"
            End If

            If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then

                BtnSet(False)
                Dim PartDet As New EditPRet(nRetNum, RetDetId, False, cEdit.ToString)

                If PartDet.ShowDialog(Me) = DialogResult.OK Then
                    OpenDatabases()
                    If RetDetId > 0 Then
                        HighlightRec(RetDetId)
                    End If
                End If
                PartDet.Dispose()

                BtnSet(True)
            End If
        End If

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Publishes the return number to the caller, which matters for a new return whose number
        ' was issued by BtnSave.
        SysVar.iRetNum = nRetNum
        DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click

        ' Printing needs a selected row and W or V access. The whole return is printed, not only
        ' the selected line.
        If DbGPRet.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") Then

                BtnSet(False)

                Dim PrintRet As New PrCoreRet(nRetNum)

                PrintRet.ShowDialog(Me)
                PrintRet.Dispose()

                BtnSet(True)
            End If
        End If

    End Sub


    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        ' lAdderr comes from TxtVendor_Validating, so a blank or unknown vendor blocks the save.
        If lAdderr = True Then
            MsgBox("Vendor Code missing.  Vendor Code required!", MsgBoxStyle.Critical, "Vendor Code Validation")
            Exit Sub
        End If

        If lNewReturn Then
            ' A new header gets the next RETNUM and is inserted with status OPEN and amount 0. The
            ' shared fields below are then written for both new and existing rows.
            Dim RetNum As Int64 = SysFunc.ReturnNextInt64Id("PARTRET", "RETNUM")
            TPRETTable.Insert()
            TPRETTable.PutInt64("RetNum", RetNum)
            TPRETTable.PutString("RetStatus", "OPEN")
            TPRETTable.PutDouble("Amount", 0.0)
            LblRetStatus.Text = "OPEN"
            LblRetStatus.Refresh()
            ' Later detail actions and the grid query use the new number.
            nRetNum = RetNum
        Else
            ' An existing header is found and locked before changes. If it cannot be found or
            ' locked, the save stops with nothing written.
            If TPRETTable.Find("RETNUM:" & nRetNum, "PARTRET_RETNUM", False, False) Then
                If DBFOpen.LockRecord(TPRETTable, "Parts / Core Returns Request record") = False Then
                    MsgBox("Parts / Core Returns Request Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Parts / Core Returns Request Record")
                    Exit Sub
                End If
            Else
                MsgBox("Parts / Core Returns Request Number Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Parts / Core Returns Request Record")
                Exit Sub
            End If
        End If

        TPRETTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
        TPRETTable.PutString("Notes", TxtNotes.Text.ToString)
        ' An empty return date is saved as today's date.
        If C1DReturnDate.ValueIsDbNull = False Then
            TPRETTable.PutDateTime("ReturnDate", C1DReturnDate.Value)
        Else
            TPRETTable.PutDateTime("ReturnDate", Now.Date)
        End If
        TPRETTable.Post()
        ' Releases the lock taken for an existing row, after Post has written the record.
        TPRETTable.Unlock(TPRETTable.CurrentRow.RowId)

        SysVar.iRetNum = nRetNum
        LblRetNum.Text = nRetNum

        ' Only existing returns can have detail lines, so the vendor is copied down to them only
        ' in that case.
        If lNewReturn = False Then
            UpdatevendCode()
        End If

        EnableDisable(False)
        BtnSet(True)
        OpenDatabases()

    End Sub

    Private Sub UpdatevendCode()

        Cursor.Current = Cursors.Hand

        Try
            Dim da As New VistaDBDataAdapter()
            ' Every PARTRDET line of this return gets the header's vendor code, exactly as typed
            ' in TxtVendor.
            da.UpdateCommand = New VistaDBCommand("UPDATE PARTRDET SET VENDOR = @VENDOR WHERE RETNUM = @RETNUM", SysVar.TConn)
            da.UpdateCommand.Parameters.AddWithValue("@VENDOR", TxtVendor.Text.ToString)
            da.UpdateCommand.Parameters.AddWithValue("@RETNUM", nRetNum)

            da.UpdateCommand.ExecuteNonQuery()
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Vendor Database Connection - SQL Error")
        End Try

        Cursor.Current = Cursors.Default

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


    Private Sub TxtVendor_Validating(sender As Object, e As CancelEventArgs) Handles TxtVendor.Validating
        ' A blank code only sets lAdderr. A non-blank code is padded to 20 and looked up, and an
        ' unknown code clears the box and sets lAdderr. Focus is never held, because e.Cancel is
        ' not set.
        Dim vencod As String = TxtVendor.Text.ToString.Trim.ToUpper
        lAdderr = False
        LblVendor.ResetText()

        If vencod.ToString.Length > 0 Then

            vencod = SysFunc.FillInSpace(vencod.ToString, 20)

            Dim cacct As String =
                        DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", vencod.ToString, "NAME",
                                                                 "").ToString.Trim

            If cacct.ToString.Trim.Length > 0 Then
                LblVendor.Text = cacct.ToString.Trim
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
                lAdderr = True
            End If

        Else
            lAdderr = True
        End If

    End Sub

    Private Sub DbGPRet_ColMove(sender As Object, e As ColMoveEventArgs) Handles DbGPRet.ColMove
        lColChg = True
    End Sub

    Private Sub DbGPRet_ColResize(sender As Object, e As ColResizeEventArgs) Handles DbGPRet.ColResize
        lColChg = True
    End Sub

    Private Sub DbGPRet_DoubleClick(sender As Object, e As EventArgs) Handles DbGPRet.DoubleClick
        ' A double click triggers only when the preceding mouse-up was on the row selector. It
        ' moves focus to the Edit button rather than opening the line.
        If lDClick = True Then
            BtnEdit.Focus()
        End If
        lDClick = False
    End Sub

    Private Sub DbGPRet_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGPRet.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter in the grid opens the selected line the same way as the Edit button.
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGPRet_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGPRet.MouseUp
        If DbGPRet.PointAt(e.X, e.Y) = PointAtEnum.AtRowSelect Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Searches grid column 9 for the line id, starting one row after the current row and wrapping
    ''' around. For example, with 5 rows and the current row 3, it checks rows 4, 0, 1 and 2, then
    ''' stops at 3. If nothing matches, the loop ends back at the start row, so the selection is
    ''' unchanged.
    ''' </summary>
    Private Sub HighlightRec(nCode As Long)

        Dim rowCount As Integer
        Dim startRow As Integer
        Dim counter As Integer

        rowCount = DbGPRet.Splits.Item(0).Rows.Count ' Total rows in the rowset
        ' An empty grid would make the Mod below divide by zero, so it returns first.
        If rowCount <= 0 Then Exit Sub
        startRow = DbGPRet.Row

        counter = (startRow + 1) Mod rowCount

        Do While counter <> startRow
            If (Val(DbGPRet.Item(counter, 9))) = nCode Then
                Exit Do
            Else
                counter = (counter + 1) Mod rowCount
            End If
        Loop

        DbGPRet.Row = counter

    End Sub


End Class
