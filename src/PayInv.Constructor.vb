Partial Public Class PayInv
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' cCst must not be Nothing, because calling ToString on it throws a NullReferenceException
    ''' before the code is stored.
    ''' </summary>
    Public Sub New(cCst As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cCustCode = cCst.ToString
    End Sub

    ''' <summary>
    ''' The finalizer path calls this with disposing False; then only MyBase.Dispose runs, because
    ''' managed components may already be finalized.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the form holds no designer components that need
            ' disposal, so it is checked first.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs on both paths so the base Form always releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
