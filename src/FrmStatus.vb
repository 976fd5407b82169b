''' <summary>
''' Small "please wait" window shown while a long job runs (a report building its PDF, a data file
''' upgrade, a price update). The caller shows it with the message, does its work on the same
''' thread and then disposes it.
''' </summary>
Public Class FrmStatus

    ''' <summary>
    ''' Shows the window modeless with cMsg and paints it at once, because the caller keeps the UI
    ''' thread busy until it calls Dispose.
    ''' </summary>
    Public Overloads Sub Show(ByVal cMsg As String)
        LblMsg.Text = cMsg.ToString.Trim
        MyBase.Show()
        Me.BringToFront()
        Me.Refresh()
        Application.DoEvents()
    End Sub

End Class
