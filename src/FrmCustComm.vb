' Shows one customer's contact details above a grid of that customer's correspondence records, and
' lets the user add, view or delete records through the FrmCorrespond dialog. On load the customer
' id is reshaped, the header labels are filled from CUSTOMER, and the grid is bound to that
' customer's CUSTMSG rows ordered by MSGDATE. Add, view and delete each disable the controls with
' BtnSet while they run. Add and delete rebind the grid afterwards. View, delete and HighlightRec
' all read the record key from grid column 4.
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider

Public Class FrmCustComm

    ''' <summary>
    ''' Set by MouseUp only when the pointer is over the data area, and cleared by DoubleClick, so a
    ''' double-click on a header or the filter bar does not start an add.
    ''' </summary>
    Dim lDClick As Boolean
    Dim cCustId As String

    ''' <summary>
    ''' The id is trimmed and uppercased here; Load then reshapes it again before any query runs.
    ''' </summary>
    Public Sub New(cCId As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cCustId = cCId.ToString.Trim.ToUpper
    End Sub

    ''' <summary>
    ''' If the query fails, a message is shown and the labels keep their previous text. If several
    ''' rows match, the loop leaves the last row's values on the labels. If no row matches, nothing
    ''' is changed.
    ''' </summary>
    Private Sub LoadDisplayData()
        Dim aDataSet As New DataSet()
        Dim cFields As String = "CUST_ID, COMPANY, CELLNO, CELLPROVIDER, CONTACT, EMAIL, EMAIL2, EMAIL3, PHONE"

        Dim cSqlString As String = "SELECT " & cFields.ToString &
             " FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(cCustId.ToString)
        Try
            Dim aDataAdapter As VistaDBDataAdapter = New VistaDBDataAdapter()
            aDataAdapter.SelectCommand = New VistaDBCommand(cSqlString.ToString, TConn)
            aDataAdapter.Fill(aDataSet, "CUSTOMER")
            aDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
            aDataSet.Dispose()
            Exit Sub
        End Try
        Dim cTabName As String = "CUSTOMER"
        For k = 0 To aDataSet.Tables(cTabName).Rows.Count - 1
            LblCustName.Text = cCustId.ToString.Trim & "   " & aDataSet.Tables(cTabName).Rows(k)("COMPANY").ToString.Trim
            ' CELLNO and PHONE go through ReturnPhoneFormat; the other fields are only trimmed.
            LblCell.Text = ReturnPhoneFormat(aDataSet.Tables(cTabName).Rows(k)("CELLNO").ToString.ToString)
            LblCellProvider.Text = aDataSet.Tables(cTabName).Rows(k)("CELLPROVIDER").ToString.Trim
            LblContact.Text = aDataSet.Tables(cTabName).Rows(k)("CONTACT").ToString.Trim
            LblEmail.Text = aDataSet.Tables(cTabName).Rows(k)("EMAIL").ToString.Trim
            LblEMail2.Text = aDataSet.Tables(cTabName).Rows(k)("EMAIL2").ToString.Trim
            LblEMail3.Text = aDataSet.Tables(cTabName).Rows(k)("EMAIL3").ToString.Trim
            LblPhone.Text = ReturnPhoneFormat(aDataSet.Tables(cTabName).Rows(k)("PHONE").ToString)
        Next
        aDataSet.Dispose()

    End Sub

    Private Sub OpenCustMsgData()
       Dim lDoneSw As Boolean = True
       Dim aDataSet As New DataSet()

       ' Repeats the query after each error message while Retry is chosen, and leaves once the fill
       ' and the binding both succeed or Cancel is chosen.
       Do While lDoneSw
          Try
             ' The Using block disposes the adapter and command on every pass. The dataset is
             ' declared outside the loop and stays alive because the grid remains bound to it.
             Using aDataAdapter As VistaDBDataAdapter = New VistaDBDataAdapter(),
                   aCommand As VistaDBCommand = New VistaDBCommand("SELECT * FROM CUSTMSG WHERE CUST_ID = " &
                     PrepareStr(cCustId.ToString) & " ORDER BY MSGDATE", TConn)
                aDataAdapter.SelectCommand = aCommand
                aDataAdapter.Fill(aDataSet, "CUSTMSG")
                DbGCustMsg.SetDataBinding(aDataSet, "CUSTMSG", True)
                lDoneSw = False
             End Using
          Catch ex As Exception
             If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel,
                  "Customer Correspondence Database Connection - SQL Error") = MsgBoxResult.Cancel Then lDoneSw = False
          End Try
       Loop
    End Sub

    ''' <summary>
    ''' Called with False before a dialog or confirmation box opens and with True once it closes, so
    ''' the buttons and the grid are switched together.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        BtnView.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        DbGCustMsg.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub

    ''' <summary>
    ''' The grid is disposed explicitly before the form closes, and the two fields are reset.
    ''' </summary>
    Private Sub FrmCustComm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        DbGCustMsg.Dispose()
        lDClick = Nothing
        cCustId = Nothing
        GC.Collect()
    End Sub

    Private Sub FrmCustComm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter acts as Tab everywhere except inside the grid, whose own KeyDown handler treats
        ' Enter as an add.
        If e.KeyCode = Keys.Enter AndAlso Not DbGCustMsg.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmCustComm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cCustId = cCustId.ToString.Trim
        ' FillInSpace is given the trimmed id and 20 before any query runs, so both queries and
        ' every FrmCorrespond dialog receive the id in that form.
        cCustId = FillInSpace(cCustId.ToString, 20)

        ToolTip.SetToolTip(BtnAdd, "Add New Message - Correspondence")
        ToolTip.SetToolTip(BtnView, "View highlighted Customer Correspondence Record")
        ToolTip.SetToolTip(BtnDel, "Delete Customer Correspondence Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Customer Correspondence Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Customer Correspondence Records")

        lDClick = False
        LoadDisplayData()
        OpenCustMsgData()
        ' The filter bar is switched on only after the first binding.
        DbGCustMsg.FilterBar = True
        SetFilterEscapeChar(DbGCustMsg)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' ScrAccess must return True for "W"; otherwise the click does nothing.
        Dim lReply As Boolean = ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W")
        If Not lReply Then Exit Sub

        Dim aForm As New FrmCorrespond(cCustId.ToString, 0, "ADD")
        BtnSet(False)
        Dim lRes As DialogResult = aForm.ShowDialog(Me)
        If lRes = Windows.Forms.DialogResult.OK Then
            OpenCustMsgData()
            ' After a successful add, HighlightRec moves the grid to the row whose key matches
            ' iRetNum.
            HighlightRec(iRetNum)
        End If

        BtnSet(True)
        aForm.Dispose()
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenCustMsgData()
    End Sub

    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        ' A bookmark below zero means there is no current row, so there is nothing to delete.
        If DbGCustMsg.Bookmark < 0 Then Exit Sub
        Dim lReply As Boolean = ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W")
        If lReply = False Then Exit Sub

        BtnSet(False)
        If MsgBox("Delete Customer Correspondence Record Selected?",
                MsgBoxStyle.YesNo, "Delete Customer Correspondence Record") = MsgBoxResult.Yes Then
            ' Val reads the key from column 4, so text that is not numeric becomes 0.
            Dim nKey As Int64 = CLng(Val(DbGCustMsg(DbGCustMsg.Bookmark, 4).ToString))
            DeleteInt64RecordFromTable("CUSTMSG", "CUSTMSGID", nKey)
            OpenCustMsgData()
        End If

        BtnSet(True)
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally, and the caller receives
        ' OK.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnView_Click(sender As Object, e As EventArgs) Handles BtnView.Click
        If DbGCustMsg.Bookmark < 0 Then Exit Sub
        ' View asks ScrAccess with "WV", while add and delete ask with "W".
        Dim lReply As Boolean = ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "WV")
        If lReply = False Then Exit Sub

        Dim nKey As Int64 = CLng(Val(DbGCustMsg(DbGCustMsg.Bookmark, 4).ToString))
        Dim aForm As New FrmCorrespond(cCustId.ToString, nKey, "VIEW")
        BtnSet(False)
        aForm.ShowDialog(Me)
        BtnSet(True)
        aForm.Dispose()
    End Sub

    Private Sub DbGCustMsg_DoubleClick(sender As Object, e As EventArgs) Handles DbGCustMsg.DoubleClick
        ' A double-click counts only if the preceding MouseUp was over the data area, and it
        ' routes to add, not view.
        If lDClick Then BtnAdd_Click(sender, e)
        lDClick = False
    End Sub

    Private Sub DbGCustMsg_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGCustMsg.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnAdd_Click(sender, e)
        End If
    End Sub

    Private Sub DbGCustMsg_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGCustMsg.MouseUp
        If DbGCustMsg.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' The search starts at the row after the current one, wraps around with Mod, and stops on a
    ''' match or on returning to the current row. For example, with 5 rows and the current row at 3,
    ''' it checks rows 4, 0, 1 and 2. If none of them matches, the row is left at 3.
    ''' </summary>
    Private Sub HighlightRec(nCode As Long)
        Dim nTotal, nRow, nWork, nRecNo As Integer
        Dim nCheck As Long

        nTotal = DbGCustMsg.Splits(0).Rows.Count
        If nTotal <= 0 Then Exit Sub
        nRow = DbGCustMsg.Row : nWork = nRow + 1
        nWork = nWork Mod nTotal

        Do While nWork <> nRow
            nCheck = CLng(Val(DbGCustMsg(nWork, 4).ToString))  'nCustMsgId
            If nCheck = nCode Then
                Exit Do
            End If

            nWork += 1 : nWork = nWork Mod nTotal
        Loop

        nRecNo = nWork
        DbGCustMsg.Row = nRecNo
    End Sub

    Private Sub DbGCustMsg_FormatText(sender As Object, e As FormatTextEventArgs) _
         Handles DbGCustMsg.FormatText

        ' Column 5 shows a one-based row counter instead of stored data, so row 0 displays "1".
        If e.ColIndex = 5 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
