' Declares the controls and private state of a Windows Forms form, and frees its component
' container on disposal. The controls are Friend WithEvents fields, so they can be wired to
' handlers with Handles clauses. The private fields start at their type defaults until other
' members assign them.
Imports VistaDB.Provider

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WOPart
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means assigning a new control to one of these fields moves any Handles-bound
    ''' event handlers to the new instance.
    ''' </summary>
    Friend WithEvents ChkChgOtherTax3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LblOtherTax4 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax4 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax3 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents DbGWOPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1NLevy As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents C1NLevyEach As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NSubTot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' These fields are not initialised here, so numbers start at 0, Booleans at False, and
    ''' strings, the DataSet, the form and the table at Nothing.
    ''' </summary>
    Private nOrdNum As Long
    Private nDetId As Long
    Private nOldQty As Long
    Private nOldCoreQty As Long
    Private lNewRec As Boolean
    Private dsWOPart As DataSet
    Private lDClick As Boolean
    Private lInvPst As Boolean
    Private lUserPst As Boolean
    Private lFirstTime As Boolean
    Private lDisplay As Boolean
    Private lCalc As Boolean
    Private lShowDollars As Boolean
    Private cMode As String
    Private cOldPartNo As String
    Private nCost As Double
    Private nBillTot As Double
    Private dOrdDate As DateTime
    Private lFleetGST As Boolean
    Private lFleetPST As Boolean
    Private lFleet As Boolean
    Private lColChg As Boolean
    Private lCorePart As Boolean
    Private lCoreRet As Boolean
    Private cSetPrice As String
    Private lIxsator As Boolean
    Private fWOTot As Form
    Private TCoreAdjustTable As VistaDB.DDA.IVistaDBTable
    Private nCalOTax1 As Double
    Private nCalOTax2 As Double
    Private nCalOTax3 As Double
    Private nCalOTax4 As Double
    ''' <summary>
    ''' In a single Dim with a shared As clause, all four names are typed Double, not just the last.
    ''' </summary>
    Private nCalOPer1, nCalOPer2, nCalOPer3, nCalOPer4 As Double    'Other tax percents - charged on the price instead
    Private lEHFGstTax1 As Boolean
    Private lEHFGstTax2 As Boolean
    Private lEHFGstTax3 As Boolean
    Private lEHFGstTax4 As Boolean
    Private lEHFPstTax1 As Boolean
    Private lEHFPstTax2 As Boolean
    Private lEHFPstTax3 As Boolean
    Private lEHFPstTax4 As Boolean
    Private lGstOnLevy As Boolean
    Private lPstOnLevy As Boolean
    Private nGstPer As Double
    Private nPstPer As Double

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose call, not from finalisation. The
            ' Nothing check covers a form that never created its container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
