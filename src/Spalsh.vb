Option Compare Text

Public NotInheritable Class Spalsh

  Private Sub Spalsh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Set the title shown on the splash screen.
    Dim titleText As String
    If My.Application.Info.Title <> "" Then
      titleText = My.Application.Info.Title
    Else
      ' Without a title, the assembly name minus any extension is shown instead.
      titleText = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
    End If
    Me.ApplicationTitle.Text = titleText
    ' The label's designed text is the format string, so its {0} and {1} placeholders receive the
    ' major and minor version numbers.
    Me.Version.Text = System.String.Format(Me.Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
    Me.Copyright.Text = My.Application.Info.Copyright
  End Sub

End Class
