Imports C1.Win.C1TrueDBGrid

''' <summary>
''' The Tables menu and the Customer menu: each screen opened from FrmMain's menu keeps its table.
''' </summary>
Public Class TablesTests
    ''' <summary>What the message boxes said while a test ran (caption: text).</summary>
    Private ReadOnly Said As New List(Of String)

    ''' <summary>Answers every message box with the given button (OK when it has no such one) and
    ''' keeps what it said.</summary>
    Private Function Boxes(Optional ByVal res As DialogResult = DialogResult.Yes) As Timer
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                        Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        Said.Add(f.Text & ": " & If(fi Is Nothing, "", CStr(fi.GetValue(f))))
                                        Dim bs = f.Controls.OfType(Of Button).ToList()
                                        Dim b = bs.FirstOrDefault(Function(x) x.DialogResult = res)
                                        If b Is Nothing Then b = bs.First(Function(x) x.DialogResult = DialogResult.OK OrElse x.DialogResult = DialogResult.No)
                                        b.PerformClick()
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>The main window, not shown, whose menu item opens a screen.</summary>
    Private Shared Sub Menu(ByVal item As Func(Of FrmMain, ToolStripMenuItem))
        Dim m As New FrmMain
        item(m).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The open screen of the given type (a menu item shows it modeless).</summary>
    Private Shared Function Open(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).First
    End Function

    Private Shared Sub Exec(ByVal cSql As String)
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub PayTypeListSelectsItsKey()
        OpenCompany()
        Dim tb = Boxes()
        Try
            Exec("INSERT INTO PAYTYPE (PAYTYPE, DESCRIPTION) VALUES ('AMEX', 'Amex card')")
            Answer(Of FrmPayType)(Sub(f)
                                      Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                      Ctl(Of TextBox)(f, "TxtPayType").Text = "visa"
                                      Ctl(Of TextBox)(f, "TxtDescription").Text = "Visa card"
                                      Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NFeePer_AR").Text = "2.5"
                                      Ctl(Of Button)(f, "BtnSave").PerformClick()
                                      Dim g = Ctl(Of C1TrueDBGrid)(f, "DbGPType")
                                      Assert.Equal("AMEX", g(0, 0).ToString.Trim)
                                      g.Row = 1
                                      Application.DoEvents()
                                      Assert.Equal("VISA", Ctl(Of TextBox)(f, "TxtPayType").Text)
                                      Assert.Equal("Visa card", Ctl(Of TextBox)(f, "TxtDescription").Text)
                                      f.Dispose()
                                  End Sub)
            Menu(Function(m) m.MnuTablesPaymentType)
            Assert.Equal(0.025, CDbl(Scalar("SELECT FEEPER_AR FROM PAYTYPE WHERE PAYTYPE = 'VISA'")), 3)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub
End Class
