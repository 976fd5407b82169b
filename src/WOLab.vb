Imports C1.Win.C1TrueDBGrid
Imports VistaDB
Imports VistaDB.DDA
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WOLab
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose. When disposing is False the
            ' call comes from finalization, where other managed objects must not be touched. The
            ' Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the form's own handle and controls are still released when
            ' disposing the component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents C1LPrice As C1.Win.C1List.C1List
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents ChkChgOtherTax3 As Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax4 As Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As Windows.Forms.GroupBox
    Friend WithEvents LblOtherTax3 As Windows.Forms.Label
    Friend WithEvents C1NOtherTax3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax4 As Windows.Forms.Label
    Friend WithEvents C1NOtherTax4 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents DbGWOLab As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ChkSupYn As Windows.Forms.CheckBox

    ''' <summary>
    ''' None of these fields has an initialiser, so each flag starts False, each number 0 and each
    ''' string Nothing until code assigns it. A real zero rate or hours value looks the same as one
    ''' never loaded.
    ''' </summary>
    Private nWONum As Long
    Private nDetId As Long
    Private lNewRec As Boolean  'Adding new record
    Private lFleet As Boolean   'True if this is a Fleet work order
    Private lDClick As Boolean  'True if grid has been double clicked
    Private lInvPst As Boolean  'True if tax declined on work order
    Private lUserPst As Boolean 'True if user changes pst check box on toolbar
    Private lColChg As Boolean
    Private lFirstTime As Boolean    'Shows if it is first time opening the grid
    Private lDisplay As Boolean
    Private lCalc As Boolean    'To Suppress GridRowColChange() on calculations
    Private cMode As String
    Private cOldLabNo As String
    Private cLabSpell As String
    Private nTotBill As Double
    Private nCustLabRate As Double  'Shows current customer labor rate in CustRate file
    Private dWODate As Date
    Private lFleetGST As Boolean   'True if Gst is to billed on fleet work order
    Private lFleetPST As Boolean   'True if Pst is to billed on fleet work order
    Private lRaju As Boolean
    Private nOldHours As Double
    Private nOldRate As Double
    ''' <summary>
    ''' This field holds only a reference. Declaring it does not create or show a form, so it is
    ''' Nothing until assigned.
    ''' </summary>
    Private fWOTot As Form
    Private lShowDollars As Boolean
    Private nCalOTax1 As Double
    Private nCalOTax2 As Double
    Private nCalOTax3 As Double
    Private nCalOTax4 As Double
    Private nCalOPer1, nCalOPer2, nCalOPer3, nCalOPer4 As Double    'Other tax percents - charged on the price instead
    Private lEHFGstTax1 As Boolean
    Private lEHFGstTax2 As Boolean
    Private lEHFGstTax3 As Boolean
    Private lEHFGstTax4 As Boolean
    Private lEHFPstTax1 As Boolean
    Private lEHFPstTax2 As Boolean
    Private lEHFPstTax3 As Boolean
    Private lEHFPstTax4 As Boolean
    Private nGstPer As Double
    Private nPstPer As Double
    'Hours Open Edit screen code
    Private lOpenHours As Boolean 'Enables/Disables ColChange event on the hours
    Private lShopSupplies As Boolean  'True if ShopSupplies override is checked

End Class
