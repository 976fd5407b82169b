' Declares part of a Windows Forms dialog with numeric entry boxes and labels for amount,
' subtotal, GST, PST, freight, levy, discount, other amount and totals, plus form-level state: a
' DataSet, several flags and counters, tax percentages, and VistaDB table handles named for
' adjustments, inventory and PO detail. The designer-style Dispose releases the component
' container before handing off to the base form.
Imports System.Data.OleDb
Imports VistaDB.DDA
Imports VistaDB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InPartPay
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not
            ' during finalization, and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses; reassigning
    ''' a field moves those bindings to the new control.
    ''' </summary>
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents C1NSubTot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NPst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents C1NFreight As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOther As System.Windows.Forms.Label
    Friend WithEvents C1NOtherAmt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherAmt As System.Windows.Forms.Label
    Friend WithEvents C1NTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents C1NGST As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents LblTotGstText As System.Windows.Forms.Label
    Friend WithEvents LblTotGst As System.Windows.Forms.Label
    Friend WithEvents LblTotPSTText As System.Windows.Forms.Label
    Friend WithEvents LblTotPST As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LblTotalOther As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LblTotFreight As System.Windows.Forms.Label
    Friend WithEvents C1NLevy As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents C1NDisCount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LblTaxable As System.Windows.Forms.Label

    ''' <summary>
    ''' Form-level fields keep their values for the life of the form instance: numbers start at 0,
    ''' Booleans at False, objects and strings at Nothing.
    ''' </summary>
    Dim dsInAdj As DataSet
    ''' <summary>
    ''' VB Long is a 64-bit integer, so these ids and quantities hold whole numbers only.
    ''' </summary>
    Dim nAdjId As Long
    Dim nTotal As Double
    Dim lNewInAdj As Boolean
    Dim lDClick As Boolean
    Dim lAddErr As Boolean
    Dim nPoQty As Long
    Dim nPoDetId As Long
    Dim nOldCoreQty As Long
    Dim nOldQty As Long
    Dim cOldPartNo As String
    ''' <summary>
    ''' One Dim with two names declares two separate Booleans, each starting False.
    ''' </summary>
    Dim lVendPst, lVendGst As Boolean
    Dim lGstOnLevy As Boolean
    Dim lPstOnLevy As Boolean
    Dim nGstPer, nPstPer As Double
    ''' <summary>
    ''' These IVistaDBTable handles stay Nothing until something assigns them, so code that uses
    ''' them must first check they are set.
    ''' </summary>
    Dim TADJUSTTable As IVistaDBTable
    Dim TINVENTORYTable As IVistaDBTable
    Dim TPODETAILTable As IVistaDBTable


End Class
