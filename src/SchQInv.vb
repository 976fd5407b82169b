''' <summary>
''' A quick search dialog that turns a work order number or an invoice number into an invoice number
''' and stores it in SysVar.iInvoiceNum. On load, the number passed to the constructor is copied
''' there, so it stays the result unless a search replaces it. OK checks the work order first, then
''' confirms the invoice, and sets DialogResult.OK only when each lookup it runs finds a record.
''' Exit sets DialogResult.No.
''' </summary>
Public Class SchQInv
    ''' <summary>
    ''' Set only by the constructor that takes a number; zero when the form is built with the
    ''' parameterless constructor.
    ''' </summary>
    Dim nInvNum As Long
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Friend Sub New(ByVal nNum As Long)
        Me.New()
        nInvNum = nNum
    End Sub

    Private Sub SchQInv_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        nInvNum = 0
        GC.Collect()
    End Sub
    Private Sub SchQInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, as Tab would.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True ' Disable "Windows Beep" sound
            e.Handled = True
        End If
    End Sub

    Private Sub SchQInv_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(C1NSchInv, "Enter Invoice Number you are looking for")
        ToolTip.SetToolTip(C1NSchWO, "Enter Work Order # you are looking for")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Quick Invoice Search Screen")
        ToolTip.SetToolTip(BtnOK, "Return To Invoice Screen")
        C1NSchWO.Value = 0
        C1NSchInv.Value = 0
        SysVar.iInvoiceNum = nInvNum
        Cursor.Current = Windows.Forms.Cursors.Default
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub
    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim iInv As Long
        Dim iWO As Long

        iInv = C1NSchInv.Value
        iWO = C1NSchWO.Value
        ' Zero in both boxes means nothing was entered to search by.
        If iInv = 0 And iWO = 0 Then
            MsgBox("Please Enter Invoice or Work Order Number to search Invoice by.", MsgBoxStyle.Critical, "Search Invoice")
            Exit Sub
        End If
        ' A work order takes priority and overwrites iInv, so any invoice number typed alongside
        ' it is ignored; for example, work order 500 found on invoice 1200 makes iInv 1200.
        If iWO > 0 Then
            iInv = DBFOpen.ReturnInt64ID("INVOICE", "ORDERNUM", iWO, "INVOICE")
            If iInv > 0 Then
                SysVar.iInvoiceNum = iInv
            Else
                MsgBox("Work Order Number Not on file.", MsgBoxStyle.Critical, "Search Invoice")
                Exit Sub
            End If
        End If
        If iInv > 0 Then
            ' This also re-checks an invoice number found through the work order, such as 1200,
            ' against the INVOICE field.
            iInv = DBFOpen.ReturnInt64ID("INVOICE", "INVOICE", iInv, "INVOICE")
            If iInv > 0 Then
                SysVar.iInvoiceNum = iInv
            Else
                MsgBox("Invoice Number Not on file.", MsgBoxStyle.Critical, "Search Invoice")
                Exit Sub
            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
