' Adds or edits one parts category record (code, description and four markup values) in the
' PARTCAT table. The constructor stores the code and an add/edit flag. Load opens the table, then
' LoadPartCatRec fills the controls with the default markups from SYSVALUE when adding, or with
' the found record when editing. Code validation sets lAddErr, and the save handler refuses to
' write while that flag is set. Save inserts a row or locks the existing one, writes the fields,
' posts, unlocks, and returns the code through SysVar.iRetVal and DialogResult.
Imports System.Data.DataTableExtensions
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports System.IO

Public Class EditPartCat
    Dim cCatCode As String
    ''' <summary>
    ''' lNewCatCode decides whether loading and saving insert a new row or update the found one.
    ''' lAddErr is set by TxtCatCode_Validating and blocks BtnSave_Click.
    ''' </summary>
    Dim lNewCatCode, lAddErr As Boolean
    ''' <summary>
    ''' Opened in Load before LoadPartCatRec runs, used by every lookup and save, and closed in
    ''' FormClosing.
    ''' </summary>
    Dim TPCATTable As IVistaDBTable

    Public Sub New(ByVal cCode As String, ByVal lNew As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cCatCode = cCode.ToString()
        lNewCatCode = lNew

    End Sub

    ''' <summary>
    ''' Prepares the controls for the mode chosen in the constructor and sets the first focus.
    ''' </summary>
    Private Sub LoadPartCatRec()

        lAddErr = False
        If lNewCatCode Then
            TxtCatCode.Clear()
            TxtCatDesc.Clear()
            ' The markups are zeroed first, so they stay 0 if the SYSVALUE query fails or returns
            ' no rows.
            C1NPMarkup.Value = 0
            C1NPMarkup1.Value = 0
            C1NPMarkup2.Value = 0
            C1NPMarkup3.Value = 0
            Dim aTables As New DataSet
            Dim SQLStr As String
            ' Initialize SELECT command string
            SQLStr = "SELECT PMARKUP, PMARKUP1, PMARKUP2, PMARKUP3 FROM SYSVALUE"
            Try
                Using aAdapter As New VistaDBDataAdapter
                    Using aCmd As New VistaDBCommand(SQLStr.ToString(), SysVar.TConn)
                        aAdapter.SelectCommand = aCmd
                        aAdapter.Fill(aTables, "SYSVALUE")
                    End Using
                End Using
            Catch ex As Exception
                ' Execution continues after the message. The DataSet then has no SYSVALUE table,
                ' which the Nothing check below handles.
                MsgBox(ex.Message, MsgBoxStyle.Critical, _
                    "System Defaults Database Connection - SQL Error")
            End Try
            Dim I As Integer

            If aTables.Tables("SYSVALUE") IsNot Nothing Then
            ' Every row is copied in turn, so if SYSVALUE holds several rows, the last row's
            ' markups are the ones shown.
            For I = 0 To aTables.Tables("SYSVALUE").Rows.Count - 1
                C1NPMarkup.Value = aTables.Tables("SYSVALUE").Rows(I)("PMARKUP")
                C1NPMarkup1.Value = aTables.Tables("SYSVALUE").Rows(I)("PMARKUP1")
                C1NPMarkup2.Value = aTables.Tables("SYSVALUE").Rows(I)("PMARKUP2")
                C1NPMarkup3.Value = aTables.Tables("SYSVALUE").Rows(I)("PMARKUP3")
            Next I
            End If
            aTables.Dispose()

            TxtCatCode.Focus()
        Else
            ' Goto Part Category code key
            cCatCode = cCatCode.ToString.Trim.ToUpper
            ' The key is trimmed, upper-cased and passed to FillInSpace with 20 when it is
            ' shorter. Save and validation build the key in the same way, so all three lookups
            ' search PARTCAT_CATCODE with identical text.
            If cCatCode.ToString.Length < 20 Then
                cCatCode = SysFunc.FillInSpace(cCatCode.ToString, 20)
            End If
            ' If no match is found, the controls keep their designer values and the code box stays
            ' enabled.
            If TPCATTable.Find("CATCODE:" & SysFunc.PrepareStr(cCatCode.ToString), "PARTCAT_CATCODE", False, False) Then
                TxtCatCode.Text = DBFOpen.GetStrData(TPCATTable, "CatCode").ToString.Trim
                TxtCatDesc.Text = DBFOpen.GetStrData(TPCATTable, "CatDesc").ToString.Trim
                C1NPMarkup.Value = DBFOpen.GetDoubleData(TPCATTable, "PMarkup")
                C1NPMarkup1.Value = DBFOpen.GetDoubleData(TPCATTable, "PMarkup1")
                C1NPMarkup2.Value = DBFOpen.GetDoubleData(TPCATTable, "PMarkup2")
                C1NPMarkup3.Value = DBFOpen.GetDoubleData(TPCATTable, "PMarkup3")
                ' The code box is disabled in edit mode, because save writes its text back into
                ' CatCode, which would otherwise change the key.
                TxtCatCode.Enabled = False
                TxtCatDesc.Focus()
            End If

        End If

    End Sub

    Private Sub EditPartCat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCatCode = Nothing
        lNewCatCode = False
        lAddErr = False
        ' Releases the table opened in Load, whichever button closed the form.
        TPCATTable.Close()
        TPCATTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub EditPartCat_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus like Tab. Suppressing the key stops the focused control from also
            ' acting on Enter.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub EditPartCat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TPCATTable = DBFOpen.OpenOneFile("PARTCAT")
        ToolTip.SetToolTip(TxtCatCode, "Enter a Unique Parts Category Code for type of receipts accepted")
        ToolTip.SetToolTip(TxtCatDesc, "Enter Parts Category Code description")
        ToolTip.SetToolTip(C1NPMarkup, "Enter Default Price Markup on Parts Inventory Items Fleet Price.")
        ToolTip.SetToolTip(C1NPMarkup1, "Enter Default Price Markup on Parts Inventory Items PRICE 1.")
        ToolTip.SetToolTip(C1NPMarkup2, "Enter Default Price Markup on Parts Inventory Items PRICE 2.")
        ToolTip.SetToolTip(C1NPMarkup3, "Enter Default Price Markup on Parts Inventory Items PRICE 3.")
        ToolTip.SetToolTip(BtnSave, "Save Parts Category Code Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Parts Category Code Edit Screen")

        ' Typed codes are upper-cased, matching the ToUpper applied before every Find.
        TxtCatCode.CharacterCasing = CharacterCasing.Upper
        LoadPartCatRec()
    End Sub

    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        ' An empty return value tells the caller that nothing was saved.
        SysVar.iRetVal = ""
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        ' Refuses to save while the last validation of the code failed, whether it was blank or a
        ' duplicate.
        If lAddErr Then
            MsgBox("Error in Parts Category Code Entered.  Please Re-Enter Parts Category Code", _
                MsgBoxStyle.Critical, _
                "Add Parts Category Code Record")
            Exit Sub
        End If
        If lNewCatCode Then
            ' In add mode a new row is started with no Find or lock. The Put calls below fill it
            ' in.
            TPCATTable.Insert()
        Else
            cCatCode = cCatCode.ToString.Trim.ToUpper
            If cCatCode.ToString.Length < 20 Then
                cCatCode = SysFunc.FillInSpace(cCatCode.ToString, 20)
            End If
            ' Finding the record again positions the table on the row to update before it is
            ' locked. Either failure exits before anything is written.
            If Not TPCATTable.Find("CATCODE:" & SysFunc.PrepareStr(cCatCode.ToString), "PARTCAT_CATCODE", False, False) Then
                MsgBox("Parts Category Code Record Locked by another.  Cannot Save record.", _
                          MsgBoxStyle.Critical, _
                          "Save Changes to Parts Category Code Record")
                Exit Sub
            Else
                If Not DBFOpen.LockRecord(TPCATTable, "Parts Category Code Record") Then
                    MsgBox("Parts Category Code Record Locked by another.  Cannot Save record.", _
                           MsgBoxStyle.Critical, _
                           "Save Changes to Parts Category Code Record")
                    Exit Sub
                End If
            End If

        End If
        ' CatCode is stored trimmed and upper-cased. The stamp fields record the current user and
        ' time.
        TPCATTable.PutString("CatCode", TxtCatCode.Text.ToString.Trim.ToUpper)
        TPCATTable.PutString("CatDesc", TxtCatDesc.Text.ToString)
        TPCATTable.PutDouble("PMarkup", CDbl(C1NPMarkup.Value))
        TPCATTable.PutDouble("PMarkup1", CDbl(C1NPMarkup1.Value))
        TPCATTable.PutDouble("PMarkup2", CDbl(C1NPMarkup2.Value))
        TPCATTable.PutDouble("PMarkup3", CDbl(C1NPMarkup3.Value))
        TPCATTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TPCATTable.PutDateTime("ChgDate", Now)
        TPCATTable.Post()
        ' Post commits the inserted or changed row. The unlock then releases the current row.
        TPCATTable.Unlock(TPCATTable.CurrentRow.RowId)

        ' The entered code is handed back to the caller along with an OK result.
        SysVar.iRetVal = TxtCatCode.Text.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Checks a new code for being blank or already present in PARTCAT.
    ''' </summary>
    Private Sub TxtCatCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCatCode.Validating
        Dim cPCCode As String
        cPCCode = TxtCatCode.Text.ToString.Trim.ToUpper
        lAddErr = False
        If cPCCode.ToString.Length > 0 Then
            If cPCCode.ToString.Length < 20 Then
                cPCCode = SysFunc.FillInSpace(cPCCode.ToString, 20)
            End If
            If TPCATTable.Find("CATCODE:" & SysFunc.PrepareStr(cPCCode.ToString), "PARTCAT_CATCODE", False, False) Then
                lAddErr = True
                MsgBox("Parts Category Code Already on File. Please Enter a Unique Parts Category Code!", _
                       MsgBoxStyle.Critical, _
                       "Parts Category Code Validation")
                ' Clearing the box and cancelling the event keeps focus on the now empty code box.
                ' lAddErr stays set until a later validation clears it.
                TxtCatCode.Clear()
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' For a blank code the flag is set but the event is not cancelled. Focus may leave the
            ' box, but save is still refused.
            MsgBox("Blank Parts Category Code. Please Enter a Unique Parts Category Code!", _
                       MsgBoxStyle.Critical, _
                       "Parts Category Code Validation")
            lAddErr = True
        End If
    End Sub
End Class
