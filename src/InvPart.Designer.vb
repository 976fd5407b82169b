Partial Class InvPart
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NSubTot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents C1NGST As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax2 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax1 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax1 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents C1NPst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1NPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1NEach As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkChgOtherTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblInvoice As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGInvPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1NTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents C1NQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ChkChgGST As System.Windows.Forms.CheckBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
