''' <summary>
''' Displays a C1PrintDocument in a near-fullscreen preview window or, when the print flag is set,
''' prints it at load through the viewer toolbar's Print button and closes without showing itself.
''' </summary>
Public Class PreviewNew
    Private ReadOnly cHeader As String
    Private ReadOnly lPrint As Boolean
    Public Sub New(PrintDoc As C1.C1Preview.C1PrintDocument, cCap As String, lP As Boolean)

        ' This call is required by the designer.
        InitializeComponent()
        C1PInv.Document = PrintDoc
        cHeader = cCap.ToString.Trim
        lPrint = lP
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub PreviewNew_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        System.GC.Collect()
    End Sub

    Private Sub PreviewNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = cHeader.ToString
        If lPrint Then
            Me.Hide()
            System.Windows.Forms.Application.DoEvents()
            Me.C1PInv.ToolBars.File.Print.PerformClick()
            Me.Close()
        Else
            Dim rec As Rectangle
            rec = Screen.PrimaryScreen.WorkingArea
            Me.Size = New Drawing.Size(rec.Width - 20, rec.Height - 20)
            Me.Location = New Drawing.Point(5, 5)

            Me.C1PInv.Top = Me.BtnExit.Top + Me.BtnExit.Height + 40
            ' Fills the height left below the exit button plus a 40-pixel gap; a 1000-high form
            ' with the button bottom at 30 gives a viewer 930 high starting at 70.
            Me.C1PInv.Height = Me.Height - (Me.BtnExit.Top + Me.BtnExit.Height + 40)
            Me.C1PInv.Width = Me.Width - 25
            BtnExit.Left = Me.Width - 150
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        DialogResult = DialogResult.OK
    End Sub
End Class
