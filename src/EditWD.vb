' Declares one partial Windows Forms form: a few private state fields plus references to its
' labels, text boxes, ComponentOne combo, date and masked-input controls, and Save and Cancel
' buttons. The VB alias lets code call Microsoft.VisualBasic functions as VB.Name even where a
' form member has the same name.
Imports VB = Microsoft.VisualBasic
Imports C1.Win.C1Input
Imports C1.Win.FlexReport
Imports C1.C1Report
Imports C1.Win.C1Sizer
Imports C1.Win.C1List


Partial Public Class EditWD
    Inherits System.Windows.Forms.Form
#Region "Declarations"
    ''' <summary>
    ''' Boolean fields start as False until some code assigns them.
    ''' </summary>
    Private lAddErr As Boolean
    Private lUpdateInvData As Boolean
    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string.
    ''' </summary>
    Private cMode As String
    ''' <summary>
    ''' Long is a 64-bit integer in VB.NET, so these fields hold values beyond the Integer range.
    ''' </summary>
    Private nOrdNum As Long
    Private nTruckId As Long
    ''' <summary>
    ''' This one statement declares two String fields, and both start as Nothing.
    ''' </summary>
    Private cOldCustCode, cOldPhone As String

#End Region

    ''' <summary>
    ''' WithEvents on every control lets methods bind to its events through Handles clauses, and the
    ''' bindings follow the field when it is reassigned.
    ''' </summary>
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents TxtModel As System.Windows.Forms.TextBox
    Friend WithEvents LblFleet As System.Windows.Forms.Label
    Friend WithEvents TxtEngineSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TxtBodyStyle As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the other controls, this label is Private, so other classes in the assembly cannot
    ''' reach it.
    ''' </summary>
    Private WithEvents LblStart As System.Windows.Forms.Label
    ''' <summary>
    ''' C1DateEdit is ComponentOne's date input control.
    ''' </summary>
    Friend WithEvents C1DPickupDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents LblBal As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TxtCustRef As System.Windows.Forms.TextBox
    ''' <summary>
    ''' C1Combo is a ComponentOne drop-down list control.
    ''' </summary>
    Friend WithEvents C1CGLCode As C1.Win.C1List.C1Combo
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TxtCostCenter As System.Windows.Forms.TextBox
    Friend WithEvents BtnMake As System.Windows.Forms.Button
    Friend WithEvents C1CMake As C1.Win.C1List.C1Combo

    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' C1TextBox is ComponentOne's text input control, which supports edit masks.
    ''' </summary>
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPlateNo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtContact As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtProvince As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCust_Id As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblOrderNum As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

End Class
