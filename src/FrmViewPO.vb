Imports VistaDB.Provider

Public Class FrmViewPO

    Private ReadOnly nInvoice As Long

    'main form starts here
    Public Sub New(ByVal nInv As Long)
        ' This call is required by the Windows form designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        nInvoice = nInv

    End Sub

    Private Sub LoadPoInvWo()

        Dim DSetWo As New DataSet
        Dim sCmd As String
        Dim SuccessOk As Boolean = True

        ' nInvoice is a Long, so only digits are appended to the query.
        sCmd = "SELECT * FROM POINVWO " _
             & "WHERE INVOICE = " & nInvoice

        ' Retries until the fill succeeds or the user cancels; each failure shows the error and
        ' on Retry runs the query again.
        While SuccessOk = True
            Try


                Dim WoInvSelecto As New VistaDB.Provider.VistaDBDataAdapter

                WoInvSelecto.SelectCommand = New VistaDBCommand(sCmd.ToString, SysVar.TConn)
                WoInvSelecto.Fill(DSetWo, "POINVWO")
                Me.DbGInvWo.SetDataBinding(DSetWo, "POINVWO", True) ' True for filling the drop down array

                WoInvSelecto.Dispose()
                SuccessOk = False
            Catch ex As Exception

                If MsgBox(ex.Message(), MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Purchase Order Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    SuccessOk = False
                End If

            End Try
        End While


    End Sub

    Private Sub FrmViewPO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        GC.Collect()

    End Sub

    Private Sub FrmViewPO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' KeyPreview lets the form see Enter first; suppressing it stops the focused control also
        ' handling it.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True

        End If

    End Sub

    Private Sub FrmViewPO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(DbGInvWo, "List of Parts P/O Numbers on Invoice.")
        ToolTip.SetToolTip(BtnExit, "Close and Exit View Parts Purchase Orders by Invoice Screen")


        LoadPoInvWo()

        Cursor.Current = Cursors.Default
    End Sub


    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' Setting DialogResult closes a modal dialog.
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

End Class
