' Declares the designer-managed controls of an invoice form: labels for customer contact details,
' vehicle details and readings, tax numbers and a fee breakdown with totals, plus purchase-order
' menu items and group boxes. Each control is a Friend WithEvents field, so other parts of this
' partial class can attach handlers with Handles clauses, and each field stays Nothing until the
' designer's initialization code creates it. Three private fields at the end hold form-level state
' for the class's other members. The VB alias lets Microsoft.VisualBasic runtime functions be
' called with a VB prefix, keeping them apart from same-named members.
Imports VB = Microsoft.VisualBasic


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmInvoice
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves every
    ''' Handles-bound handler from the old instance to the new one.
    ''' </summary>
    Friend WithEvents LblCity As System.Windows.Forms.Label
    Friend WithEvents LblProvince As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents LblRemarks As System.Windows.Forms.Label
    Friend WithEvents LblPostalCode As System.Windows.Forms.Label
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LblCellNo As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LblPlateNo As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LblUnitNo As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LblDecal As System.Windows.Forms.Label
    Friend WithEvents LblMVDate As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LblYear As System.Windows.Forms.Label
    Friend WithEvents LblPstNo As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LblPstNoText As System.Windows.Forms.Label
    Friend WithEvents LblMake As System.Windows.Forms.Label
    Friend WithEvents LblHours As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents LblVeh_Id As System.Windows.Forms.Label
    Friend WithEvents LblKmMp As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LblMileage As System.Windows.Forms.Label
    Friend WithEvents LblRegNo As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LblPoNum As System.Windows.Forms.Label
    Friend WithEvents LblUserWO As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' Any Handles clause that names one of these menu items runs only after the designer code has
    ''' assigned that item.
    ''' </summary>
    Friend WithEvents MnuInvPartPOPurchaseOrders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuInvPartPOViewPurchaseOrders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents LblFeeGSTText As System.Windows.Forms.Label
    Friend WithEvents LblFeePSTText As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents LblFeeAmount As System.Windows.Forms.Label
    Friend WithEvents LblFeeGst As System.Windows.Forms.Label
    Friend WithEvents LblFeePst As System.Windows.Forms.Label
    Friend WithEvents LblFeeTotal As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents LblInvTotal As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As GroupBox

    ''' <summary>
    ''' Both strings start as Nothing, not an empty string, so any code that reads them before they
    ''' are assigned gets Nothing.
    ''' </summary>
    Private cIndex As String
    Private cLabSpell As String

    ''' <summary>
    ''' Int64 allows values beyond the Int32 range, and the field reads 0 until it is assigned.
    ''' </summary>
    Private nStartInv As Int64

End Class
