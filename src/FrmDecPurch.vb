Option Compare Text
Imports VistaDB.DDA
Imports VistaDB.Provider
''' <summary>
''' MVI decal purchases (DECPURCH): a purchase order number and date with the range of decal
''' numbers bought. Saving a purchase puts every decal of the range into the decal inventory
''' (DECINV) with no customer, ready to be assigned in FrmDecInvent; PrDecOrd prints the decals of
''' a purchase. A decal number is an optional letter prefix followed by digits, e.g. A0001500 to
''' A0001549.
''' </summary>
Public Class FrmDecPurch
    Private Const MAXDECALS As Integer = 5000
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

    Private Function RemoveSpaces(ByVal cText As String) As String
        Return cText.Replace(" ", "").Trim.ToUpper
    End Function

    ''' <summary>
    ''' Splits a decal number into its prefix and its trailing digits; False when it has no
    ''' trailing digits.
    ''' </summary>
    Private Function SplitDecal(ByVal cDecal As String, ByRef cPrefix As String, ByRef cDigits As String) As Boolean
        Dim n As Integer = cDecal.Length
        While n > 0 AndAlso Char.IsDigit(cDecal(n - 1))
            n -= 1
        End While
        cPrefix = cDecal.Substring(0, n)
        cDigits = cDecal.Substring(n)
        Return cDigits.Length > 0
    End Function

    ''' <summary>
    ''' The decal numbers from cFrom to cTo, both included, keeping the prefix and the width of
    ''' the digits. Nothing when the two don't make a range.
    ''' </summary>
    Private Function DecalRange(ByVal cFrom As String, ByVal cTo As String) As List(Of String)
        Dim cPre1 As String = "", cDig1 As String = "", cPre2 As String = "", cDig2 As String = ""
        If Not SplitDecal(cFrom, cPre1, cDig1) OrElse Not SplitDecal(cTo, cPre2, cDig2) Then Return Nothing
        If cPre1 <> cPre2 OrElse cDig1.Length > 18 OrElse cDig2.Length > 18 Then Return Nothing
        Dim nFrom As Long = CLng(cDig1)
        Dim nTo As Long = CLng(cDig2)
        If nTo < nFrom OrElse nTo - nFrom >= MAXDECALS Then Return Nothing
        Dim aList As New List(Of String)
        For n As Long = nFrom To nTo
            aList.Add(cPre1 & n.ToString.PadLeft(cDig1.Length, "0"c))
        Next
        Return aList
    End Function

    Private Sub FrmDecPurch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(TxtOrderNum, "Enter the Purchase Order Number of the MVI Decals bought")
        ToolTip.SetToolTip(TxtFromDecal, "Enter the first MVI Decal Number of the range bought")
        ToolTip.SetToolTip(TxtToDecal, "Enter the last MVI Decal Number of the range bought")
        ToolTip.SetToolTip(BtnSave, "Save the Purchase and add its MVI Decals to the Decal Inventory")
        ToolTip.SetToolTip(BtnDel, "Delete the Purchase Selected and its MVI Decals not yet assigned")
        ToolTip.SetToolTip(BtnPrint, "Print the MVI Decals of the Purchase Selected")
        ToolTip.SetToolTip(BtnExit, "Close and Exit MVI Decal Purchase Screen")
        DtpPurchDate.Value = Now.Date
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

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        If Not SysFunc.ScrAccess(11, "W") Then Exit Sub
        Dim cOrder As String = TxtOrderNum.Text.Trim.ToUpper
        Dim cFrom As String = RemoveSpaces(TxtFromDecal.Text)
        Dim cTo As String = RemoveSpaces(TxtToDecal.Text)
        If cOrder.Length = 0 Then
            MsgBox("Purchase Order Number Blank!", MsgBoxStyle.Critical, "MVI Decal Purchase")
            TxtOrderNum.Focus()
            Exit Sub
        End If
        If DBFOpen.CheckIfRecordExists("DECPURCH", "ORDERNUM", "", "", SysFunc.FillInSpace(cOrder, 20), "", "") Then
            MsgBox("Purchase Order Number already on File.", MsgBoxStyle.Critical, "MVI Decal Purchase")
            TxtOrderNum.Focus()
            Exit Sub
        End If
        If cTo.Length = 0 Then cTo = cFrom
        Dim aDecals As List(Of String) = DecalRange(cFrom, cTo)
        If aDecals Is Nothing Then
            MsgBox("Error in MVI Decal Number Range. Both numbers need the same prefix followed by digits, the last not below the first, at most " & MAXDECALS & " decals.", MsgBoxStyle.Critical, "MVI Decal Purchase")
            TxtFromDecal.Focus()
            Exit Sub
        End If
        If MsgBox("Add " & aDecals.Count & " MVI Decals (" & cFrom & " to " & cTo & ") to the Decal Inventory?", MsgBoxStyle.YesNo, "MVI Decal Purchase") <> MsgBoxResult.Yes Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        Dim TPurch As IVistaDBTable = DBFOpen.OpenOneFile("DECPURCH")
        TPurch.Insert()
        TPurch.PutString("OrderNum", cOrder)
        TPurch.PutDateTime("PurchDate", DtpPurchDate.Value.Date)
        TPurch.PutString("FromDecal", cFrom)
        TPurch.PutString("ToDecal", cTo)
        TPurch.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TPurch.PutDateTime("ChgDate", Now)
        TPurch.Post()
        TPurch.Close()
        TPurch.Dispose()

        ' Decals already in the inventory (bought before, or entered by hand) are left as they are.
        Dim nAdded, nSkipped As Integer
        Dim TDINVTable As IVistaDBTable = DBFOpen.OpenOneFile("DECINV")
        For Each cDecal As String In aDecals
            If DBFOpen.CheckIfRecordExists("DECINV", "DECAL", "", "", SysFunc.FillInSpace(cDecal, 15), "", "") Then
                nSkipped += 1
                Continue For
            End If
            TDINVTable.Insert()
            TDINVTable.PutString("Decal", cDecal)
            TDINVTable.PutString("OrderNum", cOrder)
            TDINVTable.PutInt64("Invoice", 0)
            TDINVTable.PutInt64("PayId", 0)
            TDINVTable.PutInt64("TruckId", 0)
            TDINVTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
            TDINVTable.PutDateTime("ChgDate", Now)
            TDINVTable.Post()
            nAdded += 1
        Next
        TDINVTable.Close()
        TDINVTable.Dispose()
        Cursor.Current = Cursors.Default

        MsgBox(nAdded & " MVI Decals added to the Decal Inventory." & IIf(nSkipped > 0, " " & nSkipped & " already on file were left as they are.", "").ToString, MsgBoxStyle.Information, "MVI Decal Purchase")
        TxtOrderNum.Clear()
        TxtFromDecal.Clear()
        TxtToDecal.Clear()
        OpenDatabases()
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDel.Click
        If DbGPurch.Bookmark < 0 Then Exit Sub
        If Not SysFunc.ScrAccess(11, "W") Then Exit Sub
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
