' Declares a Windows Forms form that keeps private working values (a String, several Double and
' Boolean fields and a DataSet) next to standard and ComponentOne controls such as numeric and
' date edits, combos, a TrueDBGrid and a sizer. Every control field is Friend WithEvents. Any
' method in the class that names one of these fields in a Handles clause is therefore attached to
' the control's events when the field is assigned, and detached when the field is reassigned.
' Partial lets other declarations of PayInv merge into this one type at compile time, so all of
' them share these fields.
Partial Public Class PayInv
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' A Dim field at class level is Private. Until it is assigned, this String is Nothing rather
    ''' than an empty string, so code that reads it must allow for Nothing.
    ''' </summary>
    Dim cCustCode As String
    ''' <summary>
    ''' A Double field starts at 0 and a Boolean field starts at False. Each of these reads as zero
    ''' or false until some method sets it.
    ''' </summary>
    Dim nApplied As Double
    Dim lFirst As Boolean
    Dim lChargePST As Boolean
    Dim nGstPer As Double
    Dim nPstPer As Double
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents TxtCCNumber As System.Windows.Forms.TextBox
    Friend WithEvents BtnCard As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents C1CCardList As C1.Win.C1List.C1Combo
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' None of these fields has an initializer, so declaring this one among the control fields has
    ''' no effect on when or how it is initialized. It is 0 until assigned.
    ''' </summary>
    Dim nToApply As Double
    Friend WithEvents LblTot As System.Windows.Forms.Label
    Friend WithEvents BtnRecHist As System.Windows.Forms.Button
    Friend WithEvents TdbCVV As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkChgPST_AR As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgGst_AR As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1NFeePer As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents C1NFeeAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents C1NGST As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NPst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents C1NFeeTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NTotalPay As C1.Win.C1Input.C1NumericEdit
    ''' <summary>
    ''' The DataSet reference is Nothing until assigned, so accessing its Tables before then raises
    ''' a NullReferenceException.
    ''' </summary>
    Dim dsInv As DataSet
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Label is written without qualification here. This compiles only because System.Windows.Forms
    ''' is imported at file or project level, and it names the same type as the fully qualified
    ''' Label fields.
    ''' </summary>
    Friend WithEvents Label23 As Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSchCustCode As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtCheqNo As System.Windows.Forms.TextBox
    Friend WithEvents CmbPayType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1DChequeDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1DTransDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblOwe As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblApply As System.Windows.Forms.Label
    Friend WithEvents LblApplied As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DbGPay As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnPost As System.Windows.Forms.Button
    Friend WithEvents BtnPayOne As System.Windows.Forms.Button
    Friend WithEvents BtnPayAll As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents ChkBadDebt As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents C1NDepInc As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents C1NDep As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDistribute As System.Windows.Forms.Button
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtCustName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend access lets any code in the same assembly read and replace these controls directly.
    ''' Replacing one moves its WithEvents handler bindings to the new instance.
    ''' </summary>
    Friend WithEvents TxtPaidBy As System.Windows.Forms.TextBox
End Class
