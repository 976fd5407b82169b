''' <summary>
''' Marks one invoice as bad debt, or clears that mark, from a small dialog. On load the invoice is
''' found in the shared invoice table by its number, and its BadDebt flag is stored in lBad and
''' drives the captions, tooltips and date shown. On save the record is found again and locked. It
''' is then either cleared of flag and as-of date, or given both, before it is posted, unlocked and
''' used to refresh the customer's credit limit. The caller gets DialogResult No on cancel and OK
''' whenever save runs to its end.
''' </summary>
Public Class BadDebt
    Inherits System.Windows.Forms.Form
#Region "Declarations"
    ''' <summary>
    ''' Invoice number used as the "INVOICE:" key in both load and save; it stays zero if the
    ''' parameterless constructor is used.
    ''' </summary>
    Dim nInvoice As Long
    ''' <summary>
    ''' True only when the invoice was already bad debt at load; save uses it to choose removal over
    ''' marking.
    ''' </summary>
    Dim lBad As Boolean
#End Region

#Region "Constructors"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Friend Sub New(ByVal nInv As Long)
        Me.New()
        nInvoice = nInv
    End Sub

#End Region

    Private Sub BadDebt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SysVar.iDispArList = True
        lBad = False

        ' If the invoice is not found, the controls keep their designer state and lBad stays
        ' False.
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) = True Then
            LblInvoice.Text = nInvoice.ToString

            If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "BadDebt") = True Then
                lBad = True
                ChkBadDebt.Checked = True
                ChkBadDebt.Text = "Remove Invoice as Bad Debt"

                If SysVar.TInvoiceTable.Get("AsOfBd").IsNull = True Then
                    ' A null as-of date leaves the picker empty, which save accepts because the
                    ' date check applies only when marking.
                    C1DAsOfBD.ValueIsDbNull = True
                Else
                    C1DAsOfBD.Value = SysVar.TInvoiceTable.Get("AsOfBd").Value
                End If

                BtnSave.Text = "&Remove Bad Debt"
                ToolTip.SetToolTip(Me.C1DAsOfBD, "Effective Date Invoice Marked as Bad Debt")
                ToolTip.SetToolTip(Me.BtnSave, "Remove Invoice as Bad Debt and Exit")
            Else
                lBad = False
                ' The checkbox is checked in both branches and save never reads it; only its
                ' caption tells the two modes apart.
                ChkBadDebt.Checked = True
                ChkBadDebt.Text = "Mark Invoice as Bad Debt"
                C1DAsOfBD.Value = Now.Date
                ToolTip.SetToolTip(Me.ChkBadDebt, "Check to Mark Invoice as Bad Debt")

                ToolTip.SetToolTip(Me.C1DAsOfBD, "Enter Effective Date of Invoice as Bad Debt")
                ToolTip.SetToolTip(Me.BtnSave, "Mark Invoice as Bad Debt and Exit")
            End If
        End If
        ToolTip.SetToolTip(Me.BtnCancel, "Cancel and Exit")

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BadDebt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nInvoice = 0
        lBad = False

        GC.Collect()
    End Sub

    Private Sub BadDebt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Enter moves focus like Tab, and suppressing the key stops it from also acting as
            ' Enter.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim strCustid As String

        ' A date is required only for marking, not for removal.
        If C1DAsOfBD.ValueIsDbNull = True AndAlso lBad = False Then
            MsgBox("Please Enter Effective Date Invoice to be Marked as Bad Debt", MsgBoxStyle.Critical, "Mark Invoices as Bad Debt")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) = True Then
            ' The customer id is read before locking so the credit limit can be refreshed after
            ' the record is posted.
            strCustid = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString
            If DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") = True Then
                If lBad = True Then

                    SysVar.TInvoiceTable.PutBoolean("BadDebt", False)
                    SysVar.TInvoiceTable.PutNull("AsOfBd")
                ElseIf SysVar.TInvoiceTable.Get("InvDate").IsNull = False AndAlso
                    CDate(C1DAsOfBD.Value).Date >= CDate(SysVar.TInvoiceTable.Get("InvDate").Value).Date Then
                    ' Reached when the effective date, with time dropped, is on or after the
                    ' invoice date; an invoice dated 10 March accepts 10 March or later and
                    ' refuses 9 March.
                    SysVar.TInvoiceTable.PutBoolean("BadDebt", True)
                    SysVar.TInvoiceTable.PutDateTime("AsOfBd", CDate(C1DAsOfBD.Value))
                Else
                    ' A date before the invoice date, or an invoice with no date, is refused and
                    ' the dialog stays open.
                    MsgBox("Effective Date cannot be before the Invoice Date", MsgBoxStyle.Critical, "Mark Invoices as Bad Debt")
                    ' The lock is released before leaving so the record is not left held.
                    SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                SysVar.TInvoiceTable.Post()
                SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)

                SysFunc.UpdateCreditLimit(strCustid.ToString)

                ' Finds the invoice again so the shared table is left positioned on it.
                SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False)
            Else
                MsgBox("Invoice Locked by Another User. CANNOT Save Record.", MsgBoxStyle.Critical, "Mark/Remove Invoice as Bad Debt")
            End If
        End If

        Cursor.Current = Cursors.Default

        ' OK is also returned when the invoice was not found or was locked by another user.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
