Imports C1.Win.C1TrueDBGrid

''' <summary>Tables > Labour Category: the list of labour categories and its edit dialog.</summary>
Public Class LabourCategoryTests
    ''' <summary>What the message boxes said while a test ran (caption: text).</summary>
    Private ReadOnly Said As New List(Of String)

    ''' <summary>Answers every message box with OK and keeps what it said.</summary>
    Private Function Boxes() As Timer
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                        Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        Said.Add(f.Text & ": " & If(fi Is Nothing, "", CStr(fi.GetValue(f))))
                                        f.DialogResult = DialogResult.OK
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>Types into a field as a user does: focus in, the text, focus on (Validating runs).</summary>
    Private Shared Sub Type(ByVal f As Form, ByVal cName As String, ByVal cText As String)
        Dim c As Control = f.Controls.Find(cName, True)(0)
        c.Focus()
        c.Text = cText
        f.SelectNextControl(c, True, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>From the menu: the screen, Add, the code (and description) typed, Save (Cancel
    ''' when refused); then Exit.
    ''' Returns the codes the list showed when it opened.</summary>
    Private Shared Function AddThroughMenu(ByVal cCode As String, Optional ByVal cDesc As String = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Answer(Of FrmLabCat)(Sub(f)
                                 Dim g = Ctl(Of C1TrueDBGrid)(f, "DbGLabCat")
                                 For i = 0 To g.Splits(0).Rows.Count - 1
                                     shown.Add(g(i, 0).ToString.Trim)
                                 Next
                                 Answer(Of EditLabCat)(Sub(d)
                                                           Type(d, "TxtCatCode", cCode)
                                                           If cDesc IsNot Nothing Then Type(d, "TxtCatDesc", cDesc)
                                                           Ctl(Of Button)(d, "BtnSave").PerformClick()
                                                           Application.DoEvents()
                                                           If d.Visible Then Ctl(Of Button)(d, "BtnCancel").PerformClick()
                                                       End Sub)
                                 Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                 Ctl(Of Button)(f, "BtnExit").PerformClick()
                             End Sub)
        Dim m As New FrmMain
        m.MnuTablesLabourCategory.PerformClick()
        m.Dispose()
        Return shown
    End Function

    <Fact>
    Public Sub LabourCategoryAddedShownAgainAndADuplicateRefused()
        OpenCompany()
        Dim tb = Boxes()
        Try
            Assert.Empty(AddThroughMenu("engine", "Engine work"))
            Assert.Equal("Engine work", Scalar("SELECT CAT_DESC FROM LABCAT WHERE CATCODE = 'ENGINE'").ToString)
            Assert.Empty(Said)
            ' Opened again, the list shows it; the same code added again is refused.
            Assert.Equal({"ENGINE"}, AddThroughMenu("ENGINE"))
            Assert.Equal({"Labour Category Code Validation: Labour Category Code Already on File. Please Enter a Unique Labour Category Code!",
                          "Add Labour Category Code Record: Error in Labour Category Code Entered.  Please Re-Enter Labour Category Code"}, Said)
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM LABCAT")))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub
End Class
