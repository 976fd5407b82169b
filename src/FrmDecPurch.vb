Option Compare Text
Imports VistaDB.DDA
Imports VistaDB.Provider
''' <summary>
''' MVI decal purchases (DECPURCH): the purchase orders with the range of decal numbers bought.
''' Add opens EditOrder, which saves a purchase and puts its decals into the decal inventory
''' (DECINV) with no customer, ready to be assigned in FrmDecInvent; PrDecOrd prints the decals of
''' a purchase.
''' </summary>
Public Class FrmDecPurch
    Private lDClick As Boolean

    Private Sub OpenDatabases()
        ' ORDERNUM is column 0; the delete and print buttons read it there.
        Try
            Dim TAdp As New VistaDBDataAdapter
            TAdp.SelectCommand = New VistaDBCommand("SELECT ORDERNUM, PURCHDATE, FROMDECAL, TODECAL FROM DECPURCH ORDER BY PURCHDATE DESC, ORDERNUM", SysVar.TConn)
            Dim DRec As New DataSet
            TAdp.Fill(DRec, "DECPURCH")
            DbGPurch.SetDataBinding(DRec, "DECPURCH", True)
            TAdp.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MVI Decal Purchase Database Connection - SQL Error")
        End Try
    End Sub

    Private Sub FrmDecPurch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnSave, "Add a Purchase and its MVI Decals to the Decal Inventory")
        ToolTip.SetToolTip(BtnDel, "Delete the Purchase Selected and its MVI Decals not yet assigned")
        ToolTip.SetToolTip(BtnPrint, "Print the MVI Decals of the Purchase Selected")
        ToolTip.SetToolTip(BtnExit, "Close and Exit MVI Decal Purchase Screen")
        OpenDatabases()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub FrmDecPurch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A purchase is entered in the program's own decal purchase screen, EditOrder, which saves it and
    ''' puts its decals into the inventory.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        If Not SysFunc.ScrAccess(SysVar.DECAL_MAINTENANCE, "W") Then Exit Sub
        Dim frmOrd As New EditOrder(" ", True, "ADD")
        frmOrd.ShowDialog(Me)
        frmOrd.Dispose()
        OpenDatabases()
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDel.Click
        If DbGPurch.Bookmark < 0 Then Exit Sub
        If Not SysFunc.ScrAccess(SysVar.DECAL_MAINTENANCE, "W") Then Exit Sub
        Dim cOrder As String = DbGPurch(DbGPurch.Bookmark, 0).ToString.Trim
        If MsgBox("Delete MVI Decal Purchase " & cOrder & " and its Decals not yet assigned to a Customer?", MsgBoxStyle.YesNo, "Delete MVI Decal Purchase") <> MsgBoxResult.Yes Then Exit Sub
        Try
            Dim Da As New VistaDBDataAdapter
            Da.UpdateCommand = New VistaDBCommand("DELETE FROM DECINV WHERE ORDERNUM = @ORDERNUM AND (CUST_ID IS NULL OR CUST_ID = ' ')", SysVar.TConn)
            Da.UpdateCommand.Parameters.AddWithValue("@ORDERNUM", SysFunc.FillInSpace(cOrder, 20))
            Da.UpdateCommand.ExecuteNonQuery()
            Da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MVI Decal Inventory Database Connection - SQL Error")
        End Try
        DBFOpen.DeleteStringRecordFromTable("DECPURCH", "ORDERNUM", "", "", SysFunc.FillInSpace(cOrder, 20), "", "")
        OpenDatabases()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        If DbGPurch.Bookmark < 0 Then Exit Sub
        Dim Rpt As New PrDecOrd(DbGPurch(DbGPurch.Bookmark, 0).ToString.Trim)
        Rpt.ShowDialog(Me)
        Rpt.Dispose()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub DbGPurch_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DbGPurch.DoubleClick
        If lDClick Then BtnPrint_Click(sender, e)
        lDClick = False
    End Sub

    Private Sub DbGPurch_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DbGPurch.MouseUp
        lDClick = (DbGPurch.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea)
    End Sub
End Class
