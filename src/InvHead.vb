' Declares the InvHead form's designer-side members: a Dispose override that tears down the
' designer's component container, the form's labels, text boxes, check boxes, group boxes and C1
' input controls, and a few private state fields. The controls are declared WithEvents so that
' handler methods in the class can bind to them with Handles clauses.
Imports C1.C1Report
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InvHead
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's own resources are still released.
        Try
            ' Managed components are released only on an explicit Dispose, when disposing is True.
            ' On the finalizer path they are left alone. components is Nothing when no
            ' container-owned components were created.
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
    ''' WithEvents lets methods of this class attach to these controls' events with Handles clauses.
    ''' Assigning a new control to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtContact As System.Windows.Forms.TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TxtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' The text, date and numeric edit controls come from the ComponentOne C1.Win.C1Input library,
    ''' not standard Windows Forms.
    ''' </summary>
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents C1DMVDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1NMileage As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtVeh_Id As System.Windows.Forms.TextBox
    Friend WithEvents TxtSixId As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtComp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LblInvStat As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1DInvDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ChkAcct As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSupYn As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPlateNo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtDecal As System.Windows.Forms.TextBox
    Friend WithEvents C1NYear As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TxtInspection_No As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents C1DInspection_Date As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents C1DInsTo As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents C1DIns_From As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TxtIns_Policy As System.Windows.Forms.TextBox
    Friend WithEvents TxtClaimNo As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TxtUserWO As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Class-level Dim fields are Private to InvHead and shared by all its partial parts. They
    ''' start as False, 0 or Nothing until code assigns them.
    ''' </summary>
    Dim lAddErr As Boolean
    Dim cMode As String
    Dim nInvNo As Long
    Dim cOldCustCode As String
    Dim cOldPhone As String
    Dim nTruckId As Long
    Dim nCustDueDays As Double
    Dim lIxsator As Boolean
    Dim lUpdateInvData As Boolean

End Class
