' Declares the controls of a Windows Forms window built from labels, a notes text box, save and
' cancel buttons, two group boxes, a date editor and several C1Input numeric editors, plus a small
' set of private values held per form instance. Each control is a Friend WithEvents field, so code
' anywhere in the assembly can read it and event handlers can bind to it with Handles clauses.
' Dispose releases the designer's component container first and then always hands off to the base
' Form. The plain fields carry state between this form's other members.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DCInvDet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees the base Form disposal runs even if releasing the container
        ' throws, so window handles and child controls are still freed.
        Try
            ' disposing is True only for an explicit Dispose call, not finalization, so managed
            ' components are released only then; the Nothing check covers a form whose container
            ' was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same disposing flag lets Form decide whether to release managed children
            ' or only unmanaged handles.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes every assignment to one of these fields detach handlers from the old
    ''' control and attach them to the new one, so replacing a control at run time keeps its
    ''' Handles-bound events.
    ''' </summary>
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
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblCredit As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents LblDebit As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' The C1NumericEdit fields are ComponentOne input controls for numbers, and code reads their
    ''' values rather than the text of a plain TextBox.
    ''' </summary>
    Friend WithEvents C1NTotAdj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NPstAdj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NGstAdj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LblGSTADJ As System.Windows.Forms.Label
    Friend WithEvents C1NPartsAdj As C1.Win.C1Input.C1NumericEdit
    ''' <summary>
    ''' The C1DateEdit field is the only date-entry control declared here, and the notes box is the
    ''' only free-text one.
    ''' </summary>
    Friend WithEvents C1DTransDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents LblPstAdj As System.Windows.Forms.Label
    Friend WithEvents C1NLabourAdj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NSuppliesAdj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents lblLabourAdjCap As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents C1NOTax1Adj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NOTax2Adj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOTax1Adj As System.Windows.Forms.Label
    Friend WithEvents LblOTax2Adj As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax3Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax3 As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax4Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax4 As System.Windows.Forms.Label
    Friend WithEvents C1NOTax3Adj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOTax3Adj As System.Windows.Forms.Label
    Friend WithEvents C1NOTax4Adj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOTax4Adj As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LblLevy As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents LblServiceCall As System.Windows.Forms.Label
    Friend WithEvents C1NServiceCallAdj As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label43 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim inside a class declares Private instance fields; until assigned, the Long is 0, the
    ''' Strings are Nothing and the Date is 1 January 0001, so code reading them early gets these
    ''' defaults.
    ''' </summary>
    Dim nInvNum As Long
    Dim cWhich As String
    Dim cCust As String
    Dim cLabSpell As String
    Dim dInvDate As Date
End Class
