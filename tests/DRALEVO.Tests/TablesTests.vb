Public Class TablesTests
    <Fact>
    Public Sub PayTypeListSelectsItsKey()
        OpenCompany()
        Try
            Call New VistaDB.Provider.VistaDBCommand("INSERT INTO PAYTYPE (PAYTYPE, DESCRIPTION) VALUES ('VISA', 'Visa card')", SysVar.TConn).ExecuteNonQuery()
            Dim f As New FrmPayType
            f.Show()
            Application.DoEvents()
            Dim grid = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGPType")
            Assert.Equal("VISA", grid(0, 0).ToString.Trim)
            f.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
End Class
