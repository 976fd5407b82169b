' A dialog form holding VistaDB database and table handles plus two flags, one of them taken from
' the constructor. The designer controls are built before that flag is stored, and the Exit button
' closes the form with OK for whoever showed it. Disposal frees the designer component container
' before the base form.
Imports VistaDB.DDA
Imports C1.Win.C1TrueDBGrid
Imports VistaDB

Partial Public Class ReIndex
    Inherits System.Windows.Forms.Form

	Private vDb As IVistaDBDatabase
	Private TTable As IVistaDBTable
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkPartRet As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPartRetDate As System.Windows.Forms.TextBox
    Friend WithEvents TxtPartRetUser As System.Windows.Forms.TextBox
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Private lClosed As Boolean
    ''' <summary>
    ''' Copied from the constructor's lInd argument, so it is fixed for the life of the form.
    ''' </summary>
    Private lIndexAllNow As Boolean

    Public Sub New(ByVal lInd As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lIndexAllNow = lInd
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed parts are freed only on an explicit Dispose, not when disposing is False during
        ' finalization.
        If disposing Then
            ' The container stays Nothing if the designer created no components, hence the check.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs in both cases so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Exit closes the dialog with OK, the answer that an unattended run's caller (SelVdb) waits for.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Assigning DialogResult on a form shown with ShowDialog hides it and returns that value,
        ' so no Close call is needed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
