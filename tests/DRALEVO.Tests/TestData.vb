Imports System.IO

''' <summary>
''' What the tests share: a new company data file made from the blank Repair.VDB6 as NewSet makes
''' one, opened as the start opens it, with the administrator's rights; and a timer that answers the
''' dialogs a screen opens while the test waits.
''' </summary>
Public Module TestData
    Public ReadOnly Blank As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "src", "bin", "Debug", "net48", "Repair.VDB6"))

    Public Function NewCompany() As String
        Dim cDir As String = Path.Combine(Path.GetTempPath(), "dralevo-" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(cDir)
        File.Copy(Blank, cDir & "TEST.VDB6")
        SysVar.iDataFilePath = cDir
        SysVar.iDataFileName = "TEST.VDB6"
        Return cDir
    End Function

    ''' <summary>Opens a new company's data file and logs the administrator in, as the start does.</summary>
    Public Sub OpenCompany()
        NewCompany()
        Assert.True(DBFOpen.OpenMainVDBFile())
        SysVar.iUserId = SysFunc.FillInSpace("ADMINSYS", 10)
        SysVar.iUserName = "Administrator"
        SysVar.iUserRight = New String("W"c, 23)
        SysVar.iPassword = "ADMINSYS"
        SysVar.iLicCode = ""
        SysVar.dPostDate = Now.Date
        SysFunc.LoadDefaults()
    End Sub

    Public Sub CloseCompany()
        SysVar.TConn.Close()
        DBFOpen.CloseVDBFile()
    End Sub

    Public Function Scalar(ByVal cSql As String) As Object
        Return New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteScalar()
    End Function

    ''' <summary>
    ''' Runs the action on every open form of the given type while a modal dialog waits, e.g. to
    ''' type into a screen and press its button.
    ''' </summary>
    Public Function Answer(Of T As Form)(ByVal act As Action(Of T)) As Timer
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If TypeOf f Is T AndAlso f.Visible Then
                                        tm.Stop()
                                        act(DirectCast(f, T))
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>A control of a form by name, wherever it sits.</summary>
    Public Function Ctl(Of T As Control)(ByVal f As Form, ByVal cName As String) As T
        Return DirectCast(f.Controls.Find(cName, True)(0), T)
    End Function
End Module
