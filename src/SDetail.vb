' A dialog that edits one schedule appointment handed in by the caller. Loading opens an edit on
' the appointment and fills the date, time and text pickers from it; Save checks that the end is
' not before the start, writes the fields back and closes the edit. The customer code lives in
' Subject and the unit number in Location. The customer code is checked against the CUSTOMER table
' on validation, and F5 or a double-click opens a lookup dialog that returns its choice through
' SysVar.iStrData. Delete only tags the appointment and returns OK; Exit returns No.
Imports System.ComponentModel
Imports C1.C1Schedule
Imports C1.Win.C1Schedule

Public Class SDetail

#Region "Declarations"

    ''' <summary>
    ''' The schedule is read only for CalendarInfo.TimeScale, when a start-date change pushes the
    ''' end forward.
    ''' </summary>
    Private ReadOnly sSched As C1.Win.C1Schedule.C1Schedule
    Private ReadOnly aAppoint As Appointment
    Private ReadOnly cUnitNo As String
    Private ReadOnly cCustCode As String

#End Region

#Region "Initialization"


    ''' <summary>
    ''' cCust and cUnit are defaults used only when the appointment has no subject; calling
    ''' .ToString on them requires that they are not Nothing.
    ''' </summary>
    Public Sub New(ByVal sSh As C1.Win.C1Schedule.C1Schedule, ByVal aAppt As Appointment, ByVal cCust As String, ByVal cUnit As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        sSched = sSh
        aAppoint = aAppt
        cCustCode = cCust.ToString
        cUnitNo = cUnit.ToString


    End Sub

#End Region


#Region "Form"

    Private Sub LookCustomer()


        ' The lookup form hands back its pick through the shared SysVar.iStrData, which is read
        ' only when the dialog closes with OK.
        SysVar.iStrData = " "
        Dim cLookUpClass As LookCust
        ' CALL DO ENTER NAME OR CODE CLASS MODULE
        cLookUpClass = New LookCust(Me.TxtCustId.Text.ToString, "CUSTID")
        If cLookUpClass.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.TxtCustId.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        cLookUpClass.Dispose()

    End Sub

    Private Sub LoadAppt()

        ' Each MinDate is set before the matching Value so that the appointment's own times never
        ' fall below the minimum; the end pickers are bounded by the full start time, the
        ' start-time picker only by the start date.
        Me.DpStart.Value = Me.aAppoint.Start.Date
        Me.DpEnd.MinDate = Me.aAppoint.Start.Date
        Me.DpEnd.Value = Me.aAppoint.End.Date
        Me.TpStart.MinDate = Me.aAppoint.Start.Date
        Me.TpEnd.MinDate = Me.aAppoint.Start
        Me.TpEnd.Value = Me.aAppoint.End
        Me.DpEnd.MinDate = Me.aAppoint.Start

        Me.TpStart.Value = Me.aAppoint.Start
        Me.TpEnd.Value = Me.aAppoint.End
        ' Subject holds the customer code, Body the description and Location the unit number.
        Me.TxtCustId.Text = Me.aAppoint.Subject.ToString.Trim
        Me.TxtDescription.Text = Me.aAppoint.Body.ToString.Trim
        Me.TxtUnitNo.Text = Me.aAppoint.Location.ToString.Trim
        Dim [cSTR] As String = Me.TxtCustId.Text.ToString.Trim
        Me.LblCustName.ResetText()
        If [cSTR].ToString.Length > 0 Then
            [cSTR] = [cSTR].ToString.Trim
            ' The code is padded through FillInSpace to width 20 before the CUST_ID lookup, the
            ' same way the validating handler does it.
            [cSTR] = SysFunc.FillInSpace([cSTR].ToString, 20)
            Me.LblCustName.Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", [cSTR].ToString, "COMPANY", "").ToString.Trim
        Else
            ' An appointment with no customer is taken as new and gets the caller's customer and
            ' unit instead.
            Me.TxtCustId.Text = Me.cCustCode.ToString.Trim
            Me.TxtUnitNo.Text = Me.cUnitNo.ToString.Trim
        End If

    End Sub

    Private Sub SDetail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        GC.Collect()

    End Sub


    Private Sub SDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.ToolTip.SetToolTip(Me.DpStart, "Appointment Starting on Date.")
        Me.ToolTip.SetToolTip(Me.DpEnd, "Appointment Ending on Date")
        Me.ToolTip.SetToolTip(Me.TpStart, "Appointment Starting Time")
        Me.ToolTip.SetToolTip(Me.TpEnd, "Appointment Ending Time")
        Me.ToolTip.SetToolTip(Me.TxtDescription, "Appointment description")
        Me.ToolTip.SetToolTip(Me.TxtCustId, "Enter Customer this Appointment booking for. " & _
        "Enter Customer Code or Press F5 or Double Click to Select Customer From Customer List.")
        Me.ToolTip.SetToolTip(Me.TxtUnitNo, "Appointment for Customer Uniot Number")
        Me.ToolTip.SetToolTip(Me.BtnSave, "Save Appointment")
        Me.ToolTip.SetToolTip(Me.BtnDelete, "Remove/Delete Appointment")
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close without saving")
        ' BeginEdit opens the edit that BtnSave_Click closes with EndEdit.
        Me.aAppoint.BeginEdit()
        LoadAppt()

    End Sub

    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Click

        ' The form only marks the appointment with the "DELETE" tag; removing it is up to whoever
        ' reads the OK result.
        Me.aAppoint.Tag = "DELETE"
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' No tells the caller nothing was saved; the appointment fields are left unchanged.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()

    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        Dim bGoodDate As Boolean

        bGoodDate = CheckTimes()

        If bGoodDate = True Then
            Try
                Me.aAppoint.Subject = Me.TxtCustId.Text.ToString.Trim
                Me.aAppoint.Body = Me.TxtDescription.Text.ToString.Trim
                Me.aAppoint.Location = Me.TxtUnitNo.Text.ToString.Trim
                ' Each date picker's date is joined with its time picker's time of day, so 5 March
                ' and 14:30 give 5 March 14:30.
                Me.aAppoint.Start = Me.DpStart.Value.Date.Add(Me.TpStart.Value.TimeOfDay)
                Me.aAppoint.End = Me.DpEnd.Value.Date.Add(Me.TpEnd.Value.TimeOfDay)
                Me.aAppoint.ReminderSet = False
            Finally
                ' EndEdit sits in Finally so the edit is closed even if one of the assignments
                ' throws.
                Me.aAppoint.EndEdit()
            End Try


            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Function CheckTimes() As Boolean

        Dim dStart As Date
        Dim dEnd As Date

        dStart = Me.DpStart.Value.Date.Add(Me.TpStart.Value.TimeOfDay)
        dEnd = Me.DpEnd.Value.Date.Add(Me.TpEnd.Value.TimeOfDay)

        CheckTimes = True


        ' An end equal to the start passes; only an end strictly earlier fails.
        If DateTime.Compare(dEnd, dStart) < 0 Then
            MsgBox("The end date you entered occurs before the start date.", MsgBoxStyle.Exclamation, "Date Validation")
            CheckTimes = False
        End If

    End Function

    Private Sub DpStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DpStart.ValueChanged

        Dim dStart As Date
        Dim dEnd As Date

        Me.TpStart.MinDate = Me.DpStart.Value.Date
        dStart = Me.DpStart.Value.Date.Add(Me.TpStart.Value.TimeOfDay)
        dEnd = Me.DpEnd.Value.Date.Add(Me.TpEnd.Value.TimeOfDay)
        ' If the new start passes the end, the end becomes start plus one time-scale step, so a
        ' 10:00 start with a 30-minute scale gives 10:30; otherwise the end pickers' minimum
        ' follows the start.
        If DateTime.Compare(dEnd, dStart) < 0 Then
            dEnd = dStart.Add(Me.sSched.CalendarInfo.TimeScale)
            Me.DpEnd.Value = dEnd
            Me.TpEnd.Value = dEnd
        Else
            Me.TpEnd.MinDate = dStart
            Me.DpEnd.MinDate = dStart
        End If
    End Sub

    Private Sub TxtCustID_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCustId.DoubleClick

        LookCustomer()

    End Sub

    Private Sub TxtCustId_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCustId.KeyDown

        If e.KeyCode = Keys.F5 Then
            ' Handled stops the text box from processing F5 itself.
            e.Handled = True
            LookCustomer()
        End If

    End Sub

    Private Sub TxtCustID_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCustId.Validating

        ' The code is upper-cased only for the lookup; the text box keeps what was typed.
        Dim cCustStr As String = Me.TxtCustId.Text.ToString.ToUpper.Trim
        Dim cRetStr As String
        Dim cTitl As String = "Customer Code Validation"
        Dim cMess As String

        Me.LblCustName.ResetText()
        If cCustStr.ToString.Length > 0 Then
            cCustStr = SysFunc.FillInSpace(cCustStr.ToString, 20)
            ' An empty result means the code is not on file, so the box is cleared and e.Cancel
            ' keeps focus in it.
            cRetStr = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustStr.ToString, "COMPANY", "")
            If cRetStr.ToString.Trim.Length > 0 Then
                Me.LblCustName.Text = cRetStr.ToString.Trim
            Else
                cMess = "Customer Code NOT on File."
                MsgBox(cMess, MsgBoxStyle.Critical, cTitl)
                Me.TxtCustId.Clear()
                e.Cancel = True
            End If
        End If

    End Sub
#End Region


End Class
