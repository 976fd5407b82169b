Option Compare Text
''' <summary>
''' Shop supplies amount typed in by hand for one invoice, used when the invoice's automatic
''' supplies calculation (SUPYN) is off. The invoice counterpart of WOSup: Save stores SUPPLIES on
''' the invoice header and recomputes the invoice totals; VIEW mode only shows the amount.
''' </summary>
Public Class FrmSup
    Private nInvoice As Long
    Private cMode As String

    Public Sub New(ByVal nInv As Long, ByVal cM As String)
        InitializeComponent()
        nInvoice = nInv
        cMode = cM.ToString.Trim.ToUpper
    End Sub

    Private Sub LoadShopSupp()
        NumSupplies.Value = 0
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) Then
            NumSupplies.Value = CDec(Math.Max(0, DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Supplies")))
        End If
        If cMode.ToString = "VIEW" Then
            NumSupplies.Enabled = False
            BtnSave.Visible = False
            BtnCancel.Text = "E&xit"
        End If
    End Sub

    ''' <summary>
    ''' Writes the amount and rebuilds the header totals. TotalInvoiceDetailRecords keeps a
    ''' positive SUPPLIES as entered while SUPYN is off, and adds its taxes.
    ''' </summary>
    Private Function PostTots() As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim UpdI As New VistaDB.Provider.VistaDBDataAdapter
            UpdI.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE INVOICE SET SUPPLIES = @SUPPLIES WHERE INVOICE = @INVOICE", SysVar.TConn)
            UpdI.UpdateCommand.Parameters.AddWithValue("@SUPPLIES", CDbl(NumSupplies.Value))
            UpdI.UpdateCommand.Parameters.AddWithValue("@INVOICE", nInvoice)
            UpdI.UpdateCommand.ExecuteNonQuery()
            UpdI.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Shop Supplies Database Connection - SQL Error")
            Cursor.Current = Cursors.Default
            Return False
        End Try
        SysFunc.TotalInvoiceDetailRecords(nInvoice)
        Cursor.Current = Cursors.Default
        Return True
    End Function

    Private Sub FrmSup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmSup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(NumSupplies, "Enter a Shop Supplies amount to charge")
        ToolTip.SetToolTip(BtnSave, "Save Shop Supplies Amount and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Shop Supplies Screen")
        LoadShopSupp()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If PostTots() Then Me.DialogResult = DialogResult.OK
    End Sub

End Class
