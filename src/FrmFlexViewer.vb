''' <summary>
''' Shows a report handed in by the caller in a FlexReport viewer: the constructor keeps the report,
''' Load sets it as the viewer's document source, and closing drops the reference and forces a
''' garbage collection.
''' </summary>
Public Class FrmFlexViewer

    Private C1Report As C1.Win.FlexReport.C1FlexReport

    Sub New(ByVal C1R As C1.Win.FlexReport.C1FlexReport)
        InitializeComponent()
        C1Report = New C1.Win.FlexReport.C1FlexReport
        C1Report = C1R
    End Sub

    Private Sub FrmFlexViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        C1FViewer.DocumentSource = C1Report
    End Sub
    Private Sub FrmFlexViewer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C1Report = Nothing
        System.GC.Collect()
    End Sub
End Class
