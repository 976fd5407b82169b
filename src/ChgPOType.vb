' Lets the user rename a purchase order type code across the PO and POTYPE tables. On load,
' LoadPOTypeList fills the combo from POTYPE. BtnMerge_Click checks that the From code exists and
' the To code does not, then asks for confirmation and calls ChangePOTypeCode. ChangePOTypeCode
' asks again, rereads both codes from the controls and updates PO before POTYPE over the shared
' SysVar.TConn connection. It then reloads the list. Both codes go through FillInSpace with width
' 20 before every lookup and update, so the checks and the updates compare the same form of each
' code.
Option Strict Off
Option Explicit On
Imports C1.Win.C1List
Imports C1.Win.C1Input

Public Class ChgPOType

    ''' <summary>
    ''' Rebuilds the type combo from POTYPE in TYPECODE order. It runs on load and again after each
    ''' change, so the list shows the renamed code.
    ''' </summary>
    Private Sub LoadPOTypeList()

        'Setup Data Grid and Load Codes

        Dim I As Integer
        Dim Dst As New DataSet
        Dim Dsc As New VistaDB.Provider.VistaDBDataAdapter
        Dim SqlCommand As String = ""
        Dim RCnt As Integer = 0
        Dim Retry As Boolean = True

        'Clear PO Type Combo and Reload with Database Records

        C1CTypeCode.ClearItems()
        ' The semicolon splits the titles into the two columns, and each AddItem string below is
        ' split the same way.
        C1CTypeCode.AddItemTitles("TYPE;DESCRIPTION")
        C1CTypeCode.Splits(0).DisplayColumns(0).Width = 140
        C1CTypeCode.Splits(0).DisplayColumns(1).Width = 220
        ' This row of spaces becomes the first entry. Its trimmed text is empty, so picking it
        ' hits the "From ... Blank!" message in BtnMerge_Click.
        C1CTypeCode.AddItem(Space(20) & ";" & Space(40))

        'Reload Combo Grid

        Retry = True
        Dst = New DataSet
        SqlCommand = "SELECT * FROM POTYPE ORDER BY TYPECODE"
        ' The fill is retried after each error message, and the loop ends once Fill succeeds or the
        ' user cancels.
        Do While Retry = True
            Try

                Dsc = New VistaDB.Provider.VistaDBDataAdapter
                With Dsc

                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(SqlCommand.ToString, SysVar.TConn)
                    .Fill(Dst, "POTYPE")

                End With
                Retry = False
                Dsc.Dispose()

            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Purchase Order Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Retry = False
                    ' On cancel, an empty POTYPE table is added if Fill never created one. The row
                    ' loop below then adds nothing instead of failing on a missing table.
                    If Not Dst.Tables.Contains("POTYPE") Then Dst.Tables.Add("POTYPE")
                End If

            End Try

        Loop

        'Read PO Type Data Grid

        For I = 0 To Dst.Tables("POTYPE").Rows.Count - 1
            ' TYPECODE and DESCRIPT are trimmed and joined with ';' to fill the TYPE and
            ' DESCRIPTION columns.
            C1CTypeCode.AddItem(Dst.Tables("POTYPE").Rows(I).Item("TYPECODE").ToString.Trim & ";" & Dst.Tables("POTYPE").Rows(I).Item("DESCRIPT").ToString.Trim)
        Next I

        Dst.Dispose()

    End Sub

    Private Sub ChgPOType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so it moves focus to the next control. SuppressKeyPress keeps the
    ''' Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub ChgPOType_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub ChgPOType_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Setup ToolTip Prompts

        ToolTip.SetToolTip(Me.C1CTypeCode, "Select PO (Purchase Order) Type from list to change.")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Change PO (Purchase Order) Type Code")
        ToolTip.SetToolTip(Me.BtnMerge, "Change FROM Current PO (Purchase Order) Type to New PO (Purchase Order) Type Code")
        ToolTip.SetToolTip(Me.TxtToTypeCode, "Change to PO (Purchase Order) Type Code")

        ' Load PO Type Codes

        LoadPOTypeList()

        'Set Proper Cursor Display

        TxtToTypeCode.CharacterCasing = CharacterCasing.Upper

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Renames only to a new code. A To code already in POTYPE is rejected, so two existing types
    ''' are never folded into one.
    ''' </summary>
    Private Sub BtnMerge_Click(sender As Object, e As EventArgs) Handles BtnMerge.Click

        ' Check if Entry Combo Present and Change PO Type Code to New Code

        Dim FmCode As String
        Dim ToCode As String

        FmCode = C1CTypeCode.Text.ToString.Trim
        ToCode = TxtToTypeCode.Text.ToString.Trim

        'Confirm Codes Entered - JIC

        If FmCode.ToString.Length > 0 And ToCode.ToString.Length > 0 Then

            ' Codes are padded here as ChangePOTypeCode pads them, so the existence checks match
            ' the values the UPDATE statements use.
            FmCode = FillInSpace(FmCode.ToString, 20)
            ToCode = FillInSpace(ToCode.ToString, 20)

            'Confirm From Code on file

            If Not CheckIfRecordExists("POTYPE", "TYPECODE", "", "", FmCode.ToString, "", "") Then

                MsgBox("FROM PO (Purchase Order) Type Code NOT on File.", MsgBoxStyle.Critical, "PO (Purchase Order) Type Code Validation")
                Exit Sub

            End If

            'Confirm new To Code Does NOT exist Code on file. We don't want to merge with existing.

            If CheckIfRecordExists("POTYPE", "TYPECODE", "", "", ToCode.ToString, "", "") Then

                MsgBox("To PO (Purchase Order) Type Code already on file. " & _
                       "Please Enter a Unique PO (Purchase Order) Type that is not on file.", MsgBoxStyle.Critical, "PO (Purchase Order) Type Code Validation")
                Exit Sub

            End If

            'Confirmed, Ok to Merge

            If MsgBox("Cannot Reverse this procedure. Change PO (Purchase Order) Type Code?", MsgBoxStyle.YesNo, "Change PO (Purchase Order) Type Code") = vbYes Then

                ChangePOTypeCode()

            Else
                Exit Sub

            End If

        Else

            If FmCode.ToString.Length = 0 Then
                MsgBox("From PO (Purchase Order) Type Code Blank!", MsgBoxStyle.Critical, "Change PO (Purchase Order) Type Code")
                Exit Sub

            End If

            If ToCode.ToString.Length = 0 Then
                MsgBox("To PO (Purchase Order) Type Code Blank!", MsgBoxStyle.Critical, "Change PO (Purchase Order) Type Code")

            End If

        End If

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click

        ' When the form is shown with ShowDialog, setting DialogResult closes it.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Takes no parameters and rereads both codes from the combo and text box. It therefore depends
    ''' on those controls still holding the values BtnMerge_Click validated.
    ''' </summary>
    Private Sub ChangePOTypeCode()

        Dim FmCode As String
        Dim ToCode As String

        'Final Warning

        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Change PO (Purchase Order) Type Code") = vbNo Then Exit Sub

        'Get PO Type Codes

        FmCode = C1CTypeCode.Text.ToString.Trim
        ToCode = TxtToTypeCode.Text.ToString.Trim

        FmCode = FillInSpace(FmCode.ToString, 20)
        ToCode = FillInSpace(ToCode.ToString, 20)

        'Change PO Type Code from Old Code

        LblMsg.Visible = True
        LblMsg.Text = "Processing PO (Purchase Order) Type and all Linked Records...."
        LblMsg.Refresh()
        Cursor.Current = Cursors.Hand

        ' Disabling the inputs and buttons keeps the codes from being edited and the change from
        ' being started again while the updates run.
        BtnMerge.Enabled = False
        BtnExit.Enabled = False
        C1CTypeCode.Enabled = False
        TxtToTypeCode.Enabled = False

        Dim daPO As VistaDB.Provider.VistaDBDataAdapter
        Dim daPOType As VistaDB.Provider.VistaDBDataAdapter

        Try
            daPO = New VistaDB.Provider.VistaDBDataAdapter
            With daPO

                ' Only the UpdateCommand is used, run directly with ExecuteNonQuery. PO rows that
                ' reference the old code are moved first, then the POTYPE row itself is renamed.
                .UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PO SET TYPECODE = @ToCode" & _
                                                                     " WHERE TYPECODE = @FmCode", SysVar.TConn)
                .UpdateCommand.Parameters.AddWithValue("@ToCode", ToCode.ToString)
                .UpdateCommand.Parameters.AddWithValue("@FmCode", FmCode.ToString)
                .UpdateCommand.ExecuteNonQuery()

            End With

            'Update PO Type Table

            daPOType = New VistaDB.Provider.VistaDBDataAdapter
            With daPOType

                .UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE POTYPE SET TYPECODE = @ToCode" & _
                                                                     " WHERE TYPECODE = @FmCode", SysVar.TConn)
                .UpdateCommand.Parameters.AddWithValue("@ToCode", ToCode.ToString)
                .UpdateCommand.Parameters.AddWithValue("@FmCode", FmCode.ToString)
                .UpdateCommand.ExecuteNonQuery()

            End With
            daPOType.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PO (Purchase Order) Type Code Database Connection - SQL Error")

        End Try

        'Changes Complete

        MsgBox("PO (Purchase Order) Type Code Change Complete", MsgBoxStyle.OkOnly, "Change PO (Purchase Order) Type Code")

        BtnMerge.Enabled = True
        BtnExit.Enabled = True
        C1CTypeCode.Enabled = True
        TxtToTypeCode.Enabled = True

        LblMsg.Visible = False

        ' Reloading the list replaces the old code with the new one in the combo.
        LoadPOTypeList()

        Cursor.Current = Cursors.Default
        GC.Collect()

    End Sub

End Class
