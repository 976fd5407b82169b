' Holds the state of the InvPart Windows Forms form: Long, Double, Date, String and Boolean
' values, a form reference and a VistaDB table handle, then WithEvents-bound ComponentOne input
' editors, a sizer, a spell checker, checkboxes, labels and text boxes.
Imports C1.Win.C1Input
Imports VistaDB.DDA
Imports C1.Win.C1TrueDBGrid

Partial Public Class InvPart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One As clause covers every name in the list, so all four are Long and start at 0.
    ''' </summary>
    Private nInvoice, nDetId, nOldQty, nOldCoreQty As Long
    ''' <summary>
    ''' All seven flags start as False until code assigns them.
    ''' </summary>
    Private lFirstTime, lNewRec, lDClick, lInvPst, lUserPst, lCorePart, lCoreRet As Boolean
    Private cMode, cOldPartNo As String
    Private nDisPer, nCost, nBillTot As Double                 'Discount Percent amt tax 
    Private dInvoiceDate As Date
    Private lFleetGST, lFleetPST, lFleet, lColChg As Boolean
    ''' <summary>
    ''' Typed as the base Form, so members of a more specific form class can be reached only through
    ''' a cast.
    ''' </summary>
    Private fInvTot As Form
    Private cSetPrice As String
    Private lIxsator As Boolean
    ''' <summary>
    ''' Nothing until a table is assigned, so member access before that raises a
    ''' NullReferenceException.
    ''' </summary>
    Private TCoreAdjustTable As IVistaDBTable
    Private lDisplay, lCalc As Boolean
    Private nCalOTax1, nCalOTax2, nCalOTax3, nCalOTax4, nCalOPer1, nCalOPer2, nCalOPer3, nCalOPer4 As Double              'For Recalculating Tax
    Private lEHFGstTax1, lEHFGstTax2, lEHFGstTax3, lEHFGstTax4, lEHFPstTax1, lEHFPstTax2, lEHFPstTax3, lEHFPstTax4 As Boolean
    Private lGstOnLevy, lPstOnLevy As Boolean
    Private nGstPer, nPstPer As Double

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents C1NCoreQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnLabour As Button
    Friend WithEvents LblVendor As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtVendor As TextBox
    Friend WithEvents C1DRetDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents C1NCost As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents LblOnHand As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents C1DWarrantyToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ChkWarrantyReplacement As CheckBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TxtPartGroup As TextBox
    Friend WithEvents LblChg As Label
    Friend WithEvents TxtDescript As TextBox
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents ChkChgOtherTax4 As CheckBox
    Friend WithEvents ChkChgOtherTax3 As CheckBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents LblOtherTax4 As Label
    Friend WithEvents C1NOtherTax4 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax3 As Label
    Friend WithEvents C1NOtherTax3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NLevyEach As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label12 As Label
    Friend WithEvents C1NLevy As C1.Win.C1Input.C1NumericEdit

End Class
