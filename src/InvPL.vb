' Shows the parts and labour lines of one invoice in two read-only grids. The constructor stores
' the invoice number, and Load shows it, then fills the parts grid and then the labour grid from
' INVPART and INVLAB over the shared SysVar.TConn connection. Each fill loops through error
' prompts until it succeeds or the user cancels. The FormatText handlers replace one column's
' displayed text with a row number. Exit only sets the dialog result.
Imports VistaDB, VistaDB.Provider
Imports System
Imports C1.Win.C1TrueDBGrid
Imports System.Data

Public Class InvPL
    ''' <summary>
    ''' Invoice number filtering both queries; it is set by the constructor and zeroed when the form
    ''' closes.
    ''' </summary>
    Dim nInv As Long

    Public Sub New(ByVal nIn As Long)
        InitializeComponent()
        nInv = nIn
    End Sub
    Private Sub OpenPartsDatabases()
        Dim lError As Boolean = True
        Dim sInvPartFile As String = "DETID, INVOICE, DESCRIPT, PARTNO, TOTAL, QTY, WARRANTYTODATE, WARRANTYREPLACEMENT, PARTGROUP"
        ' The query is retried after each error message unless the user cancels. lError is cleared
        ' once the grid has been bound or on Cancel, which leaves that grid empty.
        Do While lError = True
            Dim vdS As New VistaDBDataAdapter
            Try
                Dim vdT As New DataSet
                ' Ordering by PARTGROUP, then DETID, keeps each group's parts together in the
                ' grid.
                vdS.SelectCommand = New VistaDBCommand("SELECT " & sInvPartFile.ToString & " FROM INVPART WHERE INVOICE = " & nInv & " ORDER BY PARTGROUP, DETID", SysVar.TConn)
                With vdS
                    .Fill(vdT, "INVPART")
                End With
                ' Each successful attempt binds a new DataSet, so nothing is carried over from
                ' failed attempts.
                DbGInvPart.SetDataBinding(vdT, "INVPART", True)
                lError = False
                vdS.Dispose()
            Catch ex As System.Exception
                vdS.Dispose()
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Detail - Part Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lError = False
                End If

            End Try
        Loop
        GC.Collect()
    End Sub
    Private Sub OpenLabDatabases()
        Dim lError As Boolean = True
        Dim sInvLabFile As String = "DETID, INVOICE, DESCRIPT, LABNO, LINETOTAL, HOURS"
        ' Same retry-until-Cancel loop as the parts query, with its own adapter per attempt.
        Do While lError = True
            Dim vdS As New VistaDBDataAdapter
            Try
                Dim vdT As New DataSet
                vdS.SelectCommand = New VistaDBCommand("SELECT " & sInvLabFile.ToString & " FROM INVLAB WHERE INVOICE = " & nInv & " ORDER BY DETID", SysVar.TConn)
                With vdS
                    .Fill(vdT, "INVLAB")
                End With
                DbGInvLab.SetDataBinding(vdT, "INVLAB", True)
                lError = False
                vdS.Dispose()
            Catch ex As System.Exception
                vdS.Dispose()
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Detail Labor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lError = False
                End If

            End Try
        Loop
        GC.Collect()
    End Sub

    Private Sub InvPL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nInv = 0
        GC.Collect()
    End Sub

    Private Sub InvPL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(DbGInvPart, "Invoice Parts List")
        ToolTip.SetToolTip(DbGInvLab, "Invoice Labour List")
        LblInvoice.Text = nInv
        OpenPartsDatabases()
        OpenLabDatabases()
        ' This runs after the "Labour" tooltip above is set, so for the US case it overrides that
        ' tooltip and the grid captions.
        If SysFunc.RetIsItUS() Then
            ToolTip.SetToolTip(DbGInvLab, "Invoice Labor List")
            DbGInvLab.Caption = "Labor"
            DbGInvLab.Text = "Labor"
            DbGInvLab.Columns(0).Caption = "Labor Code"
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DbGInvPart_FormatText(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInvPart.FormatText
        ' e.Row is zero-based, so the first row shows 1 in column 8; only the displayed text
        ' changes, not the bound data.
        If e.ColIndex = 8 Then
            e.Value = e.Row + 1
        End If
    End Sub
    Private Sub DbGInvLab_FormatText(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInvLab.FormatText
        ' Column 5 of the labour grid gets the same one-based row number as the parts grid.
        If e.ColIndex = 5 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
