' Maintains the PAYTYPE table through a form that pairs a browse grid with an edit panel.
' OpenDatabases fills a DataSet by SQL and binds it to the grid, while TPTYPETable, opened on
' load, handles single-record Find, lock, insert and post. Grid events copy column 0 of the
' current row into cPayType and call LoadPTypeRec to show that record. Add and Edit switch to edit
' mode through BtnSet(True), and Save or Cancel switch back. After a save or delete the grid is
' reloaded from the database. Option Compare Text makes the string equality tests here, such as in
' HighlightRec, ignore case.
Option Compare Text

Imports VistaDB.DDA
Imports VistaDB.Provider
Imports System.ComponentModel


Public Class FrmPayType
    ''' <summary>
    ''' Set by a mouse release over the grid's data area, so a double-click opens Edit only when it
    ''' lands on a row; cleared after each double-click.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Set by TxtPayType_Validating when the typed code is blank or already on file; BtnSave_Click
    ''' refuses to save while it is set, and LoadPTypeRec, Add and Edit reset it.
    ''' </summary>
    Private lAddErr As Boolean
    ''' <summary>
    ''' True between Add and Save or Cancel; it makes LoadPTypeRec blank the fields instead of
    ''' looking up, and makes Save insert instead of find-and-lock.
    ''' </summary>
    Private lNewPayType As Boolean
    Private dsPType As New DataSet
    ''' <summary>
    ''' Code of the record to show or update; LoadPTypeRec and BtnSave_Click normalize it in place
    ''' before searching.
    ''' </summary>
    Private cPayType As String
    ''' <summary>
    ''' Opened in Load and closed in FormClosing; Find moves its current row, which Post and Unlock
    ''' in Save then act on.
    ''' </summary>
    Private TPTYPETable As IVistaDBTable

    ''' <summary>
    ''' Loops until the grid is filled or the user picks Cancel; each pass builds a new DataSet,
    ''' binds it, then shows the record under the grid position, or blank fields when the grid is
    ''' empty.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lRetry As Boolean = True

        While lRetry
            Try
                Dim PTypeDataAdapter As New VistaDBDataAdapter With {
                .SelectCommand = New VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", SysVar.TConn)
            }

                dsPType = New DataSet
                PTypeDataAdapter.Fill(dsPType, "PAYTYPE")

                'Bind dataset to datagrid
                DbGPType.SetDataBinding(dsPType, "PAYTYPE", True)

                ' Cleared before the record load, so an error thrown later in this Try ends the
                ' loop whichever button is pressed.
                lRetry = False

                PTypeDataAdapter.Dispose()

                'Set dataset and grid position
                If DbGPType.Bookmark < 0 Then
                    cPayType = ""
                    LoadPTypeRec()
                Else
                    cPayType = DbGPType(DbGPType.Bookmark, 0).ToString
                    LoadPTypeRec()
                End If

            Catch ex As Exception
                ' Retry leaves lRetry True and runs the whole query again; Cancel leaves the grid
                ' as it was.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                End If
            End Try

        End While
    End Sub

    ''' <summary>
    ''' True puts the form in edit mode: navigation buttons disabled, Save and Cancel shown, inputs
    ''' enabled. False reverses each setting. Callers editing an existing record disable TxtPayType
    ''' again afterwards.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        'Set Menu Buttons
        BtnAdd.Enabled = Not (lSet)
        BtnDel.Enabled = Not (lSet)
        BtnBrowse.Enabled = Not (lSet)
        BtnEdit.Enabled = Not (lSet)
        BtnExit.Enabled = Not (lSet)

        'Set Option Buttons
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet

        'Set for Edit
        TxtDescription.Enabled = lSet
        TxtPayType.Enabled = lSet
        ChkReqNumber.Enabled = lSet
        ChkCharge_AR.Enabled = lSet

        ChkChgGst_AP.Enabled = lSet
        ChkChgGst_AR.Enabled = lSet
        ChkChgPst_AP.Enabled = lSet
        ChkChgPST_AR.Enabled = lSet
        ChkPay_AP.Enabled = lSet

        C1NFeePer_AP.Enabled = lSet
        C1NFeePer_AR.Enabled = lSet

    End Sub

    ''' <summary>
    ''' Refreshes the tax captions, then either clears the panel for a new record or looks up
    ''' cPayType through the PAYTYPE_PAYTYPE index. A hit copies every field, and a miss blanks
    ''' them.
    ''' </summary>
    Private Sub LoadPTypeRec()
        ' Cleared so a validation failure from an earlier entry does not block the next save.
        lAddErr = False

        ChkChgGst_AR.Text = "Charge " & SysVar.iGstText.ToString.Trim & " on Processing Fee"
        ChkChgGst_AP.Text = "Pay " & SysVar.iGstText.ToString.Trim & " on Processing Fee"
        ChkChgPST_AR.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Processing Fee"
        ChkChgPst_AP.Text = "Pay " & SysVar.iPstText.ToString.Trim & " on Processing Fee"

        If lNewPayType Then
            TxtPayType.Clear()
            TxtDescription.Clear()
            ChkReqNumber.Checked = False
            ChkPay_AP.Checked = False
            ChkCharge_AR.Checked = False

            ChkChgGst_AP.Checked = False
            ChkChgGst_AR.Checked = False
            ChkChgPst_AP.Checked = False
            ChkChgPST_AR.Checked = False
            ChkPay_AP.Checked = False

            C1NFeePer_AP.Value = 0
            C1NFeePer_AR.Value = 0
            TxtPayType.Focus()

            Exit Sub

        End If

        ' Trimmed, upper-cased and passed through SysFunc.FillInSpace with width 20, the same key
        ' form that Save, Validating and Delete build, so the index search matches however the
        ' grid shows the code.
        cPayType = cPayType.ToString.Trim.ToUpper
        cPayType = SysFunc.FillInSpace(cPayType.ToString, 20)

        ' Find positions TPTYPETable on the matching row, so the Get calls below read from that
        ' record.
        If TPTYPETable.Find("PAYTYPE:" + SysFunc.PrepareStr(cPayType.ToString), "PAYTYPE_PAYTYPE", False, False) Then
            TxtPayType.Text = DBFOpen.GetStrData(TPTYPETable, "PayType").ToString.Trim
            TxtDescription.Text = DBFOpen.GetStrData(TPTYPETable, "Description").ToString.Trim
            ChkReqNumber.Checked = DBFOpen.GetBooleanData(TPTYPETable, "REQNUMBER")
            ChkCharge_AR.Checked = DBFOpen.GetBooleanData(TPTYPETable, "Charge_AR")

            ChkChgGst_AP.Checked = DBFOpen.GetBooleanData(TPTYPETable, "ChgGST_AP")
            ChkChgGst_AR.Checked = DBFOpen.GetBooleanData(TPTYPETable, "ChgGst_AR")
            ChkChgPst_AP.Checked = DBFOpen.GetBooleanData(TPTYPETable, "ChgPst_AP")
            ChkChgPST_AR.Checked = DBFOpen.GetBooleanData(TPTYPETable, "ChgPst_AR")
            ChkPay_AP.Checked = DBFOpen.GetBooleanData(TPTYPETable, "Pay_AP")

            C1NFeePer_AP.Value = DBFOpen.GetDoubleData(TPTYPETable, "FeePer_AP")
            C1NFeePer_AR.Value = DBFOpen.GetDoubleData(TPTYPETable, "FeePer_AR")

            ' The key box stays disabled for an existing record, so its code cannot be changed
            ' here.
            TxtPayType.Enabled = False
            TxtDescription.Focus()
        Else
            'Blank fields
            TxtPayType.Clear()
            TxtDescription.Clear()
            ChkReqNumber.Checked = False
            ChkPay_AP.Checked = False
            ChkCharge_AR.Checked = False

            ChkChgGst_AP.Checked = False
            ChkChgGst_AR.Checked = False
            ChkChgPst_AP.Checked = False
            ChkChgPST_AR.Checked = False
            ChkPay_AP.Checked = False

            C1NFeePer_AP.Value = 0
            C1NFeePer_AR.Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Does nothing if another handler already cancelled the close; otherwise releases the DataSet
    ''' and closes the table handle opened in Load.
    ''' </summary>
    Private Sub FrmPayType_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.Cancel Then Exit Sub
        lDClick = False
        lAddErr = False

        dsPType.Dispose()

        cPayType = Nothing
        lNewPayType = False
        TPTYPETable.Close()
        TPTYPETable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Enter in any control but the grid moves focus to the next control like Tab.
    ''' </summary>
    Private Sub FrmPayType_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Enter Key Code
        If e.KeyCode = Keys.Enter AndAlso Not DbGPType.ContainsFocus Then
            ' Sends Tab so focus moves to the next control; the grid is excluded so that Enter
            ' there can open Edit instead.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True 'Use to remove beep when using Enter to tab
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets tooltips, opens the table and loads the grid in browse mode.
    ''' </summary>
    Private Sub FrmPayType_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Open PAYTYPE table
        TPTYPETable = DBFOpen.OpenOneFile("PAYTYPE")

        'Establish Tooltips for form fields
        ToolTip.SetToolTip(TxtPayType, "Enter a Unique Payment Type for type of receipts accepted")
        ToolTip.SetToolTip(TxtDescription, "Enter Payment Type description")
        ToolTip.SetToolTip(ChkReqNumber, "Check if you will be storing Credit Card Numbers on File for Credit Card Payment Type")
        ToolTip.SetToolTip(ChkCharge_AR, "Check if Credit Card and will be charging Processing Fee for payments received by this type of Credit Card")
        ToolTip.SetToolTip(ChkPay_AP, "Check if Credit Card and will be paying Processing Fee for payables payments by this type of Credit Card")

        ' The tax labels come from SysVar, so captions and tooltips follow whatever tax names are
        ' configured.
        ToolTip.SetToolTip(ChkChgGst_AP, "Check if " & SysVar.iGstText.ToString.Trim & " applies to Payables Processing Fee")
        ToolTip.SetToolTip(ChkChgGst_AR, "Check if " & SysVar.iGstText.ToString.Trim & " applies to Receivables (Receipts) Processing Fee")
        ToolTip.SetToolTip(ChkChgPst_AP, "Check if " & SysVar.iPstText.ToString.Trim & " applies to Payables Processing Fee")
        ToolTip.SetToolTip(ChkChgPST_AR, "Check if " & SysVar.iPstText.ToString.Trim & " applies to Receivables (Receipts) Processing Fee")

        ToolTip.SetToolTip(C1NFeePer_AP, "Enter Processing Fee % to Pay on total Payables by transaction")
        ToolTip.SetToolTip(C1NFeePer_AR, "Enter Processing Fee % to Charge out to Customer on Each Payment")


        ToolTip.SetToolTip(BtnSave, "Save Payment Type Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Payment Type Edit Screen")
        ToolTip.SetToolTip(BtnAdd, "Add New Payment Type Record")
        ToolTip.SetToolTip(BtnDel, "Delete Payment Type Record Highlighted")
        ToolTip.SetToolTip(BtnEdit, "Edit Payment type description on Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Payment Type Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Payment Type Records")

        lDClick = False
        lNewPayType = False
        cPayType = ""
        ' Starts in browse mode with editing controls disabled.
        BtnSet(False)
        ' Must run after TPTYPETable is opened, because OpenDatabases ends in LoadPTypeRec, which
        ' searches that table.
        OpenDatabases()

        ' Typed codes are shown in upper case, matching the upper-cased keys Save stores.
        TxtPayType.CharacterCasing = CharacterCasing.Upper

        'Allow Filtering on TrueDbgrid
        DbGPType.FilterBar = True

        'Set Like for string fields by changing the filter escape character.
        SysFunc.SetFilterEscapeChar(DbGPType)
        'Display the cursor as default.
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' The flag is cleared first so LoadPTypeRec reloads cPayType, which Add does not change, and
    ''' so shows the record displayed before Add or Edit.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        lNewPayType = False
        LoadPTypeRec()
        BtnSet(False)
    End Sub

    ''' <summary>
    ''' Writes the panel to the table, then reloads the grid and moves back to the saved code.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim cTemp As String
        'Save Payment Type Record
        If lAddErr Then
            MsgBox("Error in Payment Type Entered.  Please Re-Enter Payment Type", vbCritical, "Add Payment Type Record")
            Exit Sub
        End If

        ' A new record is appended by Insert and filled by the Put calls below. An existing one is
        ' re-found by its normalized code and locked through DBFOpen.LockRecord before any field
        ' is written.
        If lNewPayType Then
            TPTYPETable.Insert()
        Else    'Update Old Record
            cPayType = cPayType.ToString.Trim.ToUpper
            If cPayType.ToString.Length < 20 Then cPayType = SysFunc.FillInSpace(cPayType.ToString, 20)

            ' A failed Find is reported with the same message as a failed lock.
            If Not TPTYPETable.Find("PAYTYPE:" + SysFunc.PrepareStr(cPayType.ToString), "PAYTYPE_PAYTYPE", False, False) Then
                MsgBox("Payment Type Record Locked by another.  Cannot Save record.", vbCritical, "Save Changes to Payment Type Record")
                Exit Sub
            Else
                If Not DBFOpen.LockRecord(TPTYPETable, "Payment Type Record") Then
                    MsgBox("Payment Type Record Locked by another.  Cannot Save record.", vbCritical, "Save Changes to Payment Type Record")
                    Exit Sub
                End If
            End If
        End If

        'Record Data
        cTemp = TxtPayType.Text.ToString
        ' The key is stored trimmed and upper-cased, matching the form every lookup builds.
        TPTYPETable.PutString("PayType", TxtPayType.Text.ToString.Trim.ToUpper)
        TPTYPETable.PutString("Description", TxtDescription.Text.ToString)
        TPTYPETable.PutBoolean("ReqNumber", ChkReqNumber.Checked)
        TPTYPETable.PutBoolean("Charge_Ar", ChkCharge_AR.Checked)

        TPTYPETable.PutBoolean("ChgGst_AP", ChkChgGst_AP.Checked)
        TPTYPETable.PutBoolean("ChgGst_AR", ChkChgGst_AR.Checked)
        TPTYPETable.PutBoolean("ChgPst_AP", ChkChgPst_AP.Checked)
        TPTYPETable.PutBoolean("ChgPst_AR", ChkChgPST_AR.Checked)
        TPTYPETable.PutBoolean("Pay_AP", ChkPay_AP.Checked)

        TPTYPETable.PutDouble("FeePer_AR", CDbl(C1NFeePer_AR.Value))
        TPTYPETable.PutDouble("FeePer_AP", CDbl(C1NFeePer_AP.Value))

        ' Stamps the current user and time on every save.
        TPTYPETable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TPTYPETable.PutDateTime("ChgDate", Now)
        TPTYPETable.Post()
        ' Releases the row lock after Post, for inserted rows as well as updated ones.
        TPTYPETable.Unlock(TPTYPETable.CurrentRow.RowId)

        'Get Record Back to Original location
        cPayType = TxtPayType.Text.ToString
        BtnSet(False)
        lNewPayType = False
        ' Reloading the grid moves its position, so HighlightRec then looks for the saved code;
        ' cTemp holds the untrimmed text, and HighlightRec trims both sides.
        OpenDatabases()
        HighlightRec(cTemp.ToString)

    End Sub

    ''' <summary>
    ''' Runs when focus leaves the code box, which is enabled only while adding. A code already on
    ''' file is cleared and e.Cancel keeps focus in the box. A blank code only sets lAddErr, so
    ''' focus may leave, but Save still refuses.
    ''' </summary>
    Private Sub TxtPayType_Validating(sender As Object, e As CancelEventArgs) Handles TxtPayType.Validating
        Dim cTemp As String

        cTemp = TxtPayType.Text.ToString.Trim.ToUpper
        lAddErr = False

        If cTemp.ToString.Length > 0 Then
            If cTemp.ToString.Length < 20 Then cTemp = SysFunc.FillInSpace(cTemp.ToString, 20)

            If TPTYPETable.Find("PAYTYPE:" + SysFunc.PrepareStr(cTemp.ToString), "PAYTYPE_PAYTYPE", False, False) Then
                lAddErr = True
                MsgBox("Payment Type Already on File. Please Enter a Unique Payment Type!", MsgBoxStyle.Critical, "Payment Type Validation")
                TxtPayType.Clear()
                e.Cancel = True
                Exit Sub
            End If
        Else
            MsgBox("Blank Payment Type. Please Enter a Unique Payment Type!", MsgBoxStyle.Critical, "Payment Type Validation")
            lAddErr = True
        End If

    End Sub

    ''' <summary>
    ''' Requires write access to AP_MAINTENANCE. The flag is set before LoadPTypeRec so the panel is
    ''' cleared rather than filled from cPayType.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        'Check Access Option [W=Write]
        If Not SysFunc.ScrAccess(SysVar.AP_MAINTENANCE, "W") Then
            Exit Sub
        End If

        BtnSet(True)
        lNewPayType = True
        lAddErr = False
        LoadPTypeRec()
        TxtPayType.Focus()
    End Sub

    ''' <summary>
    ''' Reloads the grid from the database and shows the record at the new grid position.
    ''' </summary>
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenDatabases()

    End Sub

    ''' <summary>
    ''' Requires a selected row, write access to INVOICE_SUPERVISOR and a Yes answer. The code is
    ''' then checked against CASH, PAYCASH, TRANS, CCNUM and FEES in turn; the first table holding
    ''' it stops the delete with its own message.
    ''' </summary>
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        Dim PayTypeDel As String

        If DbGPType.Bookmark < 0 Then
            Exit Sub
        End If

        'Check Access Option [W=Write]
        If Not SysFunc.ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            Exit Sub
        End If

        BtnSet(False)

        If MsgBox("Delete Payment Type Record Selected?", vbYesNo, "Delete Payment Type Record") <> vbYes Then
            BtnSet(False)
            Exit Sub
        End If

        ' The code from grid column 0 is normalized to the same padded upper-case form used for
        ' table lookups.
        PayTypeDel = DbGPType(DbGPType.Bookmark, 0).ToString.Trim.ToUpper
        If PayTypeDel.ToString.Length < 20 Then PayTypeDel = SysFunc.FillInSpace(PayTypeDel.ToString, 20)

        'Check if there are Cash Records linked to the PAYTYPE
        If DBFOpen.CheckIfRecordExists("CASH", "PAYTYPE", "", "", PayTypeDel.ToString, "", "") Then
            MsgBox("Payment Type Record Linked to Receipts Records. Cannot Delete!", vbCritical, "Delete Payment Type Record")
            BtnSet(False)
            Exit Sub
        End If

        'Check if there are Paycash Records linked to the PAYTYPE
        If DBFOpen.CheckIfRecordExists("PAYCASH", "PAYTYPE", "", "", PayTypeDel.ToString, "", "") Then
            MsgBox("Payment Type Record Linked to Payables Payment Records. Cannot Delete!", vbCritical, "Delete Payment Type Record")
            BtnSet(False)
            Exit Sub
        End If

        'Check if there are Transaction Records linked to the PAYTYPE
        If DBFOpen.CheckIfRecordExists("TRANS", "PAYTYPE", "", "", PayTypeDel.ToString, "", "") Then
            MsgBox("Payment Type Record Linked to A/R Transaction Records. Cannot Delete!", vbCritical, "Delete Payment Type Record")
            BtnSet(False)
            Exit Sub
        End If

        'Check if there are Credit Card Records linked to the PAYTYPE
        If DBFOpen.CheckIfRecordExists("CCNUM", "PAYTYPE", "", "", PayTypeDel.ToString, "", "") Then
            MsgBox("Payment Type Record Linked to Customer Credit Card Records. Cannot Delete!", vbCritical, "Delete Payment Type Record")
            BtnSet(False)
            Exit Sub
        End If


        'Check if there are Fees Records linked to the PAYTYPE
        If DBFOpen.CheckIfRecordExists("FEES", "PAYTYPE", "", "", PayTypeDel.ToString, "", "") Then
            MsgBox("Payment Type Record Linked to Credit Card Processing Fees Records. Cannot Delete!", vbCritical, "Delete Payment Type Record")
            BtnSet(False)
            Exit Sub
        End If


        'Delete Payment Record Type
        DBFOpen.DeleteStringRecordFromTable("PAYTYPE", "PAYTYPE", "", "", PayTypeDel.ToString, "", "")
        MsgBox("Payment Type Record Deleted!", vbCritical, "Delete Payment Type Record")
        OpenDatabases()
        BtnSet(False)

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Scans the grid rows in a circle, starting after the current row and wrapping with Mod, until
    ''' column 0 matches cCode or the scan returns to the start. With 5 rows and current row 3 it
    ''' checks 4, 0, 1, 2, then stops at 3, leaving the row unchanged if nothing matched. With one
    ''' row, the loop is skipped.
    ''' </summary>
    Private Sub HighlightRec(cCode As String)
        'Re-Find Record
        Dim nStart As Integer
        Dim nEnd As Integer
        Dim nTotal As Integer

        nTotal = DbGPType.Splits.Item(0).Rows.Count()
        If nTotal <= 0 Then Exit Sub
        nStart = DbGPType.Row
        nEnd = (nStart + 1) Mod nTotal
        While nEnd <> nStart
            ' Both sides are trimmed, and Option Compare Text makes the match ignore case.
            If DbGPType(nEnd, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                Exit While
            End If
            nEnd = (nEnd + 1) Mod nTotal
        End While
        DbGPType.Row = nEnd

    End Sub

    ''' <summary>
    ''' Requires write access to both AP_MAINTENANCE and TABLEDATA_MAINTENANCE, and a selected row,
    ''' before loading that row for editing.
    ''' </summary>
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        'Check Access Option [W=Write]
        If Not SysFunc.ScrAccess(SysVar.AP_MAINTENANCE, "W") Then
            Exit Sub
        End If
        If DbGPType.Bookmark < 0 Then Exit Sub
        cPayType = DbGPType(DbGPType.Bookmark, 0).ToString
        'Check Access Option [W=Write]
        If Not SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            Exit Sub
        End If
        lNewPayType = False
        lAddErr = False
        LoadPTypeRec()
        BtnSet(True)
        ' BtnSet(True) has just re-enabled the key box, so it is disabled again to keep the code
        ' of an existing record fixed.
        TxtPayType.Enabled = False
        TxtDescription.Focus()

    End Sub

    ''' <summary>
    ''' Opens Edit only when the preceding mouse release was over data rows, not headers or the
    ''' filter bar.
    ''' </summary>
    Private Sub DbGPType_DoubleClick(sender As Object, e As EventArgs) Handles DbGPType.DoubleClick
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' Enter on the grid opens the highlighted record for editing; the form's Enter-as-Tab handler
    ''' skips the grid for this reason.
    ''' </summary>
    Private Sub DbGPType_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGPType.KeyDown
        'Enter Key Code
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGPType_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGPType.MouseUp
        If DbGPType.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Column 2 shows a 1-based row number in place of its bound value, so grid row 0 displays "1".
    ''' </summary>
    Private Sub DbGPType_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPType.FormatText
        'Add Row Number to Sr. Column 
        If e.ColIndex = 2 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

    ''' <summary>
    ''' Filtering can change which row is current, so the panel is reloaded from the new position,
    ''' or blanked when no rows remain.
    ''' </summary>
    Private Sub DbGPType_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPType.AfterFilter
        'Set dataset and grid position
        If DbGPType.Bookmark < 0 Then
            cPayType = ""
            LoadPTypeRec()
        Else
            cPayType = DbGPType(DbGPType.Bookmark, 0).ToString
            LoadPTypeRec()
        End If
    End Sub

    ''' <summary>
    ''' Sorting moves rows, so the panel is reloaded for whatever row is now current.
    ''' </summary>
    Private Sub DbGPType_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPType.AfterSort
        'Set dataset and grid position
        If DbGPType.Bookmark < 0 Then
            cPayType = ""
            LoadPTypeRec()
        Else
            cPayType = DbGPType(DbGPType.Bookmark, 0).ToString
            LoadPTypeRec()
        End If

    End Sub

    ''' <summary>
    ''' Reloads the panel only when the row changes, not on column moves, and blanks it when the
    ''' grid has no current row.
    ''' </summary>
    Private Sub DbGPType_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGPType.RowColChange
        Dim nLastRow As Integer
        Dim nCurRow As Integer

        nLastRow = e.LastRow
        nCurRow = DbGPType.Row

        If DbGPType.Bookmark < 0 Then
            cPayType = ""
            LoadPTypeRec()
            Exit Sub
        End If

        If nCurRow <> nLastRow Then
            cPayType = DbGPType(DbGPType.Bookmark, 0).ToString
            LoadPTypeRec()
        End If

    End Sub

End Class
