' Shows and edits the free-text note stored against one invoice number. The constructor that takes
' arguments stores the invoice and a trimmed, upper-cased mode. Load fills the text box from the
' INVNOTE table and, in VIEW mode, makes the form read-only. Save inserts or updates the INVNOTE
' row for that invoice, and each button ends the dialog by setting DialogResult.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports VistaDB.DDA
Public Class InvNote

    Dim cMode As String
    Private nInvoice As Int64

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Friend Sub New(ByVal nInv As Int64, ByVal cM As String)
        Me.New()

        nInvoice = nInv
        ' Trimming and upper-casing the mode lets inputs such as " view" match the "VIEW" test in
        ' LoadNoteRec.
        cMode = cM.ToString.Trim.ToUpper
    End Sub

    Private Sub LoadNoteRec()
        LblInvoice.Text = nInvoice.ToString
        TxtNotes.Text = DBFOpen.ReturnNameOrDecription64("INVNOTE", "INVOICE", nInvoice, "NOTES", "").ToString.Trim
        TxtNotes.Focus()
        If cMode = "VIEW" Then
            TxtNotes.Enabled = False
            BtnSave.Visible = False
            BtnCancel.Text = "E&xit"
            ' Centres the lone Exit button by offsetting it from half the form width. For example,
            ' a form 400 wide puts the button's left edge at 153.
            BtnCancel.Left = CInt((Me.Size.Width / 2) - 47)
            ToolTip.SetToolTip(BtnCancel, "Close and Exit Invoice Notes Screen")
        End If
    End Sub

    Private Sub InvNote_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cMode = Nothing
        nInvoice = Nothing
        GC.Collect()
    End Sub

    Private Sub InvNote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtNotes, "Enter Notes to print on Invoice that is directly related to Invoice # displayed")
        ToolTip.SetToolTip(BtnSave, "Save Invoice Notes Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Invoice Notes Screen")

        LoadNoteRec()
        C1SpellCheck.SetActiveSpellChecking(TxtNotes, True)
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        iRetVal = ""
        ' Cancel clears iRetVal and returns No rather than Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' A blank or whitespace-only note writes nothing, but the dialog still returns OK.
        If TxtNotes.Text.ToString.Trim.ToString.Length > 0 Then
            Dim Info As IVistaDBTable
            Info = DBFOpen.OpenOneFile("INVNOTE")
            With Info
                ' A missing row is inserted with the invoice key. An existing row must first be
                ' locked; if locking fails, the save is abandoned and the dialog stays open.
                If Not .Find("INVOICE:" & nInvoice, "INVNOTE_INVOICE", False, False) Then
                    .Insert()
                    .PutInt64("Invoice", nInvoice)
                Else
                    If Not DBFOpen.LockRecord(Info, "Invoice Notes Record") Then
                        MsgBox("Invoice Notes Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Invoice Notes Record")
                        .Close()
                        .Dispose()
                        Exit Sub
                    End If
                End If
                .PutString("Notes", TxtNotes.Text.ToString.Trim)
                .PutString("UserId", iUserId.ToString.Trim)
                .PutDateTime("ChgDate", Now)
                .Post()
                .Unlock(.CurrentRow.RowId)
                .Close()
                .Dispose()
            End With
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
