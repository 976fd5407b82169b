' A dialog for picking a work order number, which is checked against the WORDER table before it is
' stored in SysVar.iWorkOrderNum. The constructor keeps the caller's order number, and Load copies
' it into that shared value, so the shared value still holds the caller's order if the search is
' abandoned. OK closes with DialogResult.OK. Exit closes with DialogResult.No. When
' SysFunc.AssignedWOUser is False, the order must also be assigned to the logged-in user.
Imports VistaDB
Imports VistaDB.Provider
Public Class WOQSch
    ''' <summary>
    ''' Order number passed in by the caller, used only by Load.
    ''' </summary>
    Private nOrdNum As Int64

    Public Sub New(nNum As Int64)
        MyBase.New()
        Me.InitializeComponent()
        nOrdNum = nNum
    End Sub

    Private Sub WOQSch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        nOrdNum = 0
        GC.Collect()
    End Sub
    Private Sub WOQSch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control as Tab would, and the key press itself is
            ' suppressed.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub WOQSch_Load(sender As Object, e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(C1NSchWO, "Enter Work Order # you are looking for")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Quick Work Order Search Screen")
        ToolTip.SetToolTip(BtnOK, "Return To Work Order Screen")
        ' The box starts at zero, so OK with no entry closes with the caller's order still set.
        C1NSchWO.Value = 0

        SysVar.iWorkOrderNum = nOrdNum
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click

        ' No closes the dialog and leaves SysVar.iWorkOrderNum at the value set in Load.
        DialogResult = DialogResult.No
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' This local hides the field, so the caller's number is left untouched.
        Dim nOrdNum As Int64 = C1NSchWO.Value

        ' A zero or negative entry skips validation and closes with OK.
        If nOrdNum > 0 Then
            If SysFunc.AssignedWOUser = False Then
                Dim cWUsr As String = SysVar.iUserId.ToString.Trim.ToUpper
                ' The user id is padded to 10 characters before the comparison.
                cWUsr = SysFunc.FillInSpace(cWUsr.ToString, 10)

                Dim sql1 As String
                Dim bQuery As Boolean = True
                Dim dSet As New DataSet
                Dim nCnt As Integer
                Dim bFoundOne As Boolean = False

                sql1 = "SELECT ORDERNUM, ASSIGNEDUSER FROM WORDER WHERE ASSIGNEDUSER = " & SysFunc.PrepareStr(cWUsr.ToString) & " AND ORDERNUM = " & nOrdNum
                ' The query runs again after each error message until Fill succeeds or the user cancels.
                While bQuery
                    Try
                        Using SDApp1 As New VistaDBDataAdapter
                            Using selectCmd1 As VistaDBCommand = New VistaDBCommand(sql1.ToString, SysVar.TConn)
                                SDApp1.SelectCommand = selectCmd1
                                SDApp1.Fill(dSet, "WORDER")
                                bQuery = False
                            End Using
                        End Using
                    Catch ex As Exception
                        ' Cancel leaves the dialog open and the shared order number unchanged.
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            dSet.Dispose()
                            Exit Sub
                        End If
                    End Try
                End While

                ' Every matching row has ORDERNUM equal to the typed number, so typing 1234 and
                ' finding a row sets the shared value to 1234.
                For nCnt = 0 To dSet.Tables("WORDER").Rows.Count - 1
                    SysVar.iWorkOrderNum = dSet.Tables("WORDER").Rows(nCnt).Item("ORDERNUM")
                    bFoundOne = True
                Next
                dSet.Dispose()
                ' No row means the order is missing or assigned to someone else, and the dialog
                ' stays open.
                If bFoundOne = False Then
                    MsgBox("Work Order Number Not on file or not assigned to User Logged In.", MsgBoxStyle.Critical, "Search Work Order")
                    Return
                End If
            Else
                ' This branch checks only that the order exists, whoever it is assigned to.
                If DBFOpen.CheckIfRecordExistsInt64("WORDER", "ORDERNUM", nOrdNum) = True Then
                    SysVar.iWorkOrderNum = nOrdNum
                Else
                    MsgBox("Work Order Number Not on file.", MsgBoxStyle.Critical, "Search Work Order")
                    Return
                End If
            End If
        End If

        DialogResult = DialogResult.OK

    End Sub

End Class
