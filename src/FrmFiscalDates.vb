' Lets the user view and change the posting date range stored in the FiscalStart and FiscalEnd
' fields of the first row of the system values table. On load, SetPostDates fills the two date
' controls from that row. When a field is null, it uses today for the start and the start plus 364
' days for the end. Save checks the range, then locks the row, writes both dates, posts and
' unlocks before closing with OK. Any rejected input reloads the stored values, and Exit closes
' with No.
Option Compare Text

Imports C1.Win.C1Input
Imports System.ComponentModel


Public Class FrmFiscalDates
    Private Sub FrmFiscalDates_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab so the user moves to the next control, and suppressing the key
    ''' keeps the Return from also acting on the focused control.
    ''' </summary>
    Private Sub FrmFiscalDates_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Return Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub FrmFiscalDates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(C1DFiscalStart, "Enter From Posting Date Range")
        ToolTip.SetToolTip(C1DFiscalEnd, "Enter To Posting Date Range")
        ToolTip.SetToolTip(BtnSave, "Save Transaction Posting date Range")
        ToolTip.SetToolTip(BtnExit, "Close and Exit without saving")

        SysVar.TSysValueTable.First()

        SetPostDates()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Bc records whether the row was actually written, and the form closes with OK only then,
        ' so a failed lock leaves the dialog open.
        Dim Bc As Boolean
        Dim TempStartD As Date
        Dim TempEndD As Date

        Bc = False
        ' Both controls must hold a date, and an empty one falls to the Else branch.
        If Not C1DFiscalEnd.ValueIsDbNull And Not C1DFiscalStart.ValueIsDbNull Then

            TempStartD = CDate(C1DFiscalStart.Value)
            TempEndD = CDate(C1DFiscalEnd.Value)

            ' see if end date greater then start date
            If TempStartD.Date > TempEndD.Date Then
                MsgBox("Error in Postings Date Range!", MsgBoxStyle.Critical, "Posting Date Validation")
                SetPostDates()
                Exit Sub
            End If

            ' see if start date greater then current date
            If TempStartD.Date > DateAndTime.Now.Date Then
                MsgBox("Starting Date cannot be greater than todays date", MsgBoxStyle.Critical, "Postings Date Validation")
                SetPostDates()
                Exit Sub
            End If

            If TempStartD.Date > DateAndTime.Now.Date Then
                MsgBox("Starting Date cannot be greater than todays date", MsgBoxStyle.Critical, "Postings Date Validation")
                SetPostDates()
                Exit Sub
            End If

            ' see if difference between new and old less then one year ?
            If DateAndTime.DateDiff(DateInterval.Day, TempStartD.Date, TempEndD.Date) > 365 Then
                MsgBox("Period greater then 365 days", MsgBoxStyle.Critical, "Postings Date Validation")
                SetPostDates()
                Exit Sub
            End If

            ' Repositions to the first row, the same row SetPostDates reads, before locking it.
            SysVar.TSysValueTable.First()

            ' If the lock is refused, nothing is written and Bc stays False.
            If DBFOpen.LockRecord(SysVar.TSysValueTable, "Systems Data") Then
                SysVar.TSysValueTable.PutDateTime("FiscalStart", TempStartD.Date)
                SysVar.TSysValueTable.PutDateTime("FiscalEnd", TempEndD.Date)
                SysVar.TSysValueTable.Post()
                SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)
                Bc = True
            End If

        Else
            MsgBox("Error in Postings Date Range!", MsgBoxStyle.Critical, "Posting Date Validation")
            SetPostDates()
            Exit Sub
        End If
        If Bc = True Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Each call re-reads the stored row and overwrites whatever the user typed in either control.
    ''' </summary>
    Private Sub SetPostDates()

        SysVar.TSysValueTable.First()
        If Not SysVar.TSysValueTable.Get("FiscalStart").IsNull Then
            C1DFiscalStart.Value = SysVar.TSysValueTable.Get("FiscalStart").Value
        Else
            C1DFiscalStart.Value = DateAndTime.Now.Date
        End If
        If Not SysVar.TSysValueTable.Get("FiscalEnd").IsNull Then
            C1DFiscalEnd.Value = SysVar.TSysValueTable.Get("FiscalEnd").Value
        Else
            ' The default end is 364 days after the start, which DateDiff counts as 364 and which
            ' stays within the 365-day limit on save.
            C1DFiscalEnd.Value = DateAndTime.DateAdd(DateInterval.Day, 364, CDate(C1DFiscalStart.Value))
        End If
    End Sub

    ''' <summary>
    ''' On leaving the start field with both dates set, an end on or before the start is moved to
    ''' the start plus 365 days, which still passes the save check.
    ''' </summary>
    Private Sub C1DFiscalStart_Validating(sender As Object, e As CancelEventArgs) Handles C1DFiscalStart.Validating
        If Not C1DFiscalStart.ValueIsDbNull Then

            If Not C1DFiscalEnd.ValueIsDbNull Then
                If C1DFiscalEnd.Value <= C1DFiscalStart.Value Then
                    C1DFiscalEnd.Value = DateAndTime.DateAdd(DateInterval.Day, 365, CDate(C1DFiscalStart.Value))
                End If
            End If
        End If
    End Sub
End Class
