Partial Class EditWD
    Inherits System.Windows.Forms.Form

    Friend WithEvents C1CAssignedUser As C1.Win.C1List.C1Combo
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents C1DInspection_Date As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TxtInspection_No As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TxtIns_Policy As System.Windows.Forms.TextBox
    Friend WithEvents C1DIns_From As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents C1DInsTo As C1.Win.C1Input.C1DateEdit
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtTransmissionType As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtEngineType As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TxtClaimNo As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TxtUserWO As System.Windows.Forms.TextBox
    Friend WithEvents ChkInsInv As System.Windows.Forms.CheckBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TxtMech As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CmbKmMp As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPoNum As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents C1NMileage As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtSixId As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1DMVDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtVeh_Id As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents C1NHours As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NYear As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkSupYn As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAcct As System.Windows.Forms.CheckBox
    Friend WithEvents C1DOrdDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblInvoice As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtPstNo As System.Windows.Forms.TextBox
    Friend WithEvents LblPstNo As System.Windows.Forms.Label
    Friend WithEvents TxtDecal As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtComp2 As System.Windows.Forms.TextBox
End Class
