' Lets the user view and change the invoice print settings kept in the first row of the system
' values table. On load it reads the format name and three flags into a combo box and checkboxes.
' Save writes them back under a record lock and posts the row. Preview opens a sample PDF for the
' chosen format from the program's startup folder.
Option Compare Text

Public Class FrmInvFormat

    Private Sub LoadInvFormatDefaults()
        SysVar.TSysValueTable.First()

        Dim strInvFormat As String = DBFOpen.GetStrData(SysVar.TSysValueTable, "InvFormat").ToString.Trim

        ' FindStringExact returns -1 when the stored name matches no list item, which leaves the
        ' combo with nothing selected.
        Me.CmbInvFormat.SelectedIndex = Me.CmbInvFormat.FindStringExact(strInvFormat.ToString)
        Me.ChkInvoiceHorizontal.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "InvoiceHoriZontal")
        Me.ChkWOReq_Invoice.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "WoReq_Invoice")
        Me.ChkPrintNameOnInvoice.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "PrintNameOnInvoice")
    End Sub

    Private Sub FrmInvFormat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Invoice Format Screen")
        Me.ToolTip.SetToolTip(Me.BtnSave, "Save Selection and Exit")
        Me.ToolTip.SetToolTip(Me.BtnPreview, "Preview Format")
        Me.ToolTip.SetToolTip(Me.CmbInvFormat, "Select Invoice Format from list")
        Me.ToolTip.SetToolTip(Me.ChkInvoiceHorizontal, "Check to print horizontal lines on Invoice printout")
        Me.ToolTip.SetToolTip(Me.ChkPrintNameOnInvoice, "Check to print your company (business) name on Invoice printout")
        Me.ToolTip.SetToolTip(Me.ChkWOReq_Invoice, "Check to print Work Order Request on Invoice")

        SysVar.TSysValueTable.First()

        Call LoadInvFormatDefaults()

        Cursor.Current = Cursors.Default
    End Sub


    Private Sub FrmInvFormat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is marked handled and replaced by a Tab keystroke, so pressing Enter moves focus
        ' to the next control.
        If e.KeyCode = Keys.Enter Then     'change enter to tab
            e.Handled = True
            SendKeys.Send("{Tab}")
        End If
    End Sub


    Private Sub FrmInvFormat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Exit writes nothing back; setting DialogResult is what ends the form when it is shown as
        ' a dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Dim strFormatNo As String = ""
        ' Under Option Compare Text the comparisons below ignore case, so "format 2" still maps to
        ' FORMAT2.PDF; any other text leaves the path empty and nothing opens.
        Dim curFormat As String = Me.CmbInvFormat.Text.ToString.Trim
        'prepare the file to be printed
        If curFormat = "FORMAT 1" Then
            strFormatNo = Application.StartupPath.ToString + "\FORMAT1.PDF"
        ElseIf curFormat = "FORMAT 2" Then
            strFormatNo = Application.StartupPath.ToString + "\FORMAT2.PDF"
        ElseIf curFormat = "FORMAT 3" Then
            strFormatNo = Application.StartupPath.ToString + "\FORMAT3.PDF"
        ElseIf curFormat = "FORMAT 4" Then
            strFormatNo = Application.StartupPath.ToString + "\FORMAT4.PDF"
        End If

        If strFormatNo.ToString.Trim.Length > 0 Then
            ' Starting a process on a file path opens it with the program associated with PDF
            ' files.
            System.Diagnostics.Process.Start(strFormatNo.ToString)  'preview formated file
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        SysVar.TSysValueTable.First()

        ' Fields are written only when the lock succeeds; otherwise nothing is saved, yet the form
        ' still closes with OK.
        If DBFOpen.LockRecord(SysVar.TSysValueTable, "System Defaults") Then
            SysVar.TSysValueTable.PutString("InvFormat", Me.CmbInvFormat.Text.ToString.Trim)
            SysVar.TSysValueTable.PutBoolean("InvoiceHoriZontal", Me.ChkInvoiceHorizontal.Checked)
            SysVar.TSysValueTable.PutBoolean("WoReq_Invoice", Me.ChkWOReq_Invoice.Checked)
            SysVar.TSysValueTable.PutBoolean("PrintNameOnInvoice", Me.ChkPrintNameOnInvoice.Checked)
            SysVar.TSysValueTable.Post()

            ' The row is released by the current row's id, after the Post.
            SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
