' Declares part of a Windows Forms form class, adding label, tool strip button, tool strip menu
' item and separator fields plus three private state fields; being Partial, it merges at compile
' time with the other declarations of FrmWO, and any other part that names a base class must name
' the same one.
Imports VB = Microsoft.VisualBasic
Imports C1.Win.C1TrueDBGrid
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmWO
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets procedures in this class attach to these controls through Handles
    ''' clauses; assigning a new control to one of these fields moves those handlers onto the new
    ''' instance, and Friend makes the fields reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents Label24 As Label
    Friend WithEvents LblPoNum As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents LblMileage As Label
    Friend WithEvents LblKmMp As Label
    Friend WithEvents MnuWODeductible As ToolStripMenuItem
    Friend WithEvents MnuWODeductibleInsured As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents MnuWOEditWORequest As ToolStripMenuItem
    Friend WithEvents MnuWOViewWOSRequest As ToolStripMenuItem
    Friend WithEvents MnuWOService As ToolStripMenuItem
    Friend WithEvents TSRequest As ToolStripButton
    Friend WithEvents MnuWOToInvoice As ToolStripMenuItem
    Friend WithEvents TSInvoice As ToolStripButton
    Friend WithEvents LblPickUpDate As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents MnuWOReminder As ToolStripMenuItem
    Friend WithEvents TSReminder As ToolStripButton
    Friend WithEvents LblCustRef As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents LblChg As Label
    Friend WithEvents LblGlCode As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents MnuWOHours As ToolStripMenuItem
    Friend WithEvents LblCostCenter As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents TSSMSText As ToolStripButton
    Friend WithEvents MnuWOSMSText As ToolStripMenuItem
    Friend WithEvents Label47 As Label
    Friend WithEvents LblInspection_No As Label
    Friend WithEvents LblInspection_date As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents LblInsTo As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents LblIns_Policy As Label
    Friend WithEvents LblIns_From As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents LblAssignedUser As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents LblOtherTax3Text As Label
    Friend WithEvents LblOtherTax3 As Label
    Friend WithEvents LblOtherTax4Text As Label
    Friend WithEvents LblOtherTax4 As Label
    Friend WithEvents MnuWOTransferOneTimeCustomer As ToolStripMenuItem
    Friend WithEvents MnuWOCancel As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents MnuWOViewPartsWO As ToolStripMenuItem
    Friend WithEvents Label8 As Label
    Friend WithEvents LblLevy As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents LblEngineType As Label
    Friend WithEvents LblTransmissionType As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents LblClaimNo As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents LblUserWO As Label
    Friend WithEvents Label41 As Label

    ''' <summary>
    ''' These fields hold their default values until assigned: cIndex starts as Nothing rather than
    ''' an empty string, so string calls on it need a check first, and nStartWO and nOrderNum start
    ''' at 0; as Long they hold 64-bit values, so numbers above Integer's 2,147,483,647 still fit.
    ''' </summary>
    Private cIndex As String
    Private nStartWO As Long
    Private nOrderNum As Long
End Class
