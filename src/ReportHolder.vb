''' <summary>
''' Wraps a C1FlexReport so that ToString gives its ReportName, or "Unnamed Report" when the name is
''' empty, for display.
''' </summary>
Public Class ReportHolder

    Public ReadOnly Report As C1.Win.FlexReport.C1FlexReport

    Public Sub New(ByVal rpt As C1.Win.FlexReport.C1FlexReport)
        Report = rpt
    End Sub

    Public Overrides Function ToString() As String
        Dim sStrName As String = Report.ReportName
        If sStrName.Length = 0 Then
            sStrName = "Unnamed Report"
        End If
        Return sStrName
    End Function

End Class
