' Shows a dialog that adds or edits one vehicle maintenance schedule record in the MAINTSCH table.
' The constructor stores the truck id, record id, new-record flag, mode and default date. Load
' opens the table, and LoadMaintRec then fills the controls either with defaults or from the
' record found by MAINTID, locking them in VIEW mode. Save either inserts a row under the next id
' or finds and locks the existing row. It then writes the controls, posts, unlocks and returns the
' id through iRetVal. Closing clears the fields and releases the table, so the table is usable
' only between Load and FormClosing.
Option Compare Text

Imports VistaDB.DDA
Imports VistaDB
Imports VistaDB.Provider

Public Class EditMaint
    Dim nTruckId As Int64, nMaintId As Int64, lNewOrder As Boolean, cMode As String
    Dim dSchDate As Date
    Dim TMSCHTable As IVistaDBTable

    Sub New(ByVal nT As Int64, nM As Int64, ByVal lNew As Boolean, cM As String, ByVal dSchD As Date)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nTruckId = nT : nMaintId = nM
        lNewOrder = lNew
        ' Trimmed and upper-cased so the VIEW test in LoadMaintRec matches however the caller
        ' spelled the mode.
        cMode = cM.ToString.Trim.ToUpper
        ' Only the date part is kept, so a new record's default scheduled date carries no time of
        ' day.
        dSchDate = dSchD.Date
    End Sub

    ''' <summary>
    ''' Relies on TMSCHTable having been opened in EditMaint_Load, which is its only caller.
    ''' </summary>
    Private Sub LoadMaintRec()

        If lNewOrder = True Then
            TxtMaintDesc.Clear()
            C1NMileage.Value = 0
            C1DSchDate.Value = dSchDate.Date
            CmbKmMp.SelectedIndex = 0
            C1DSchDate.Focus()
        Else
            'Position to the Maintsch record
            If TMSCHTable.Find("MAINTID:" & nMaintId, "MAINTSCH_MAINTID", False, False) = True Then
                C1NMileage.Value = DBFOpen.GetDoubleData(TMSCHTable, "Mileage")
                TxtMaintDesc.Text = DBFOpen.GetStrData(TMSCHTable, "MaintDesc").ToString.Trim

                CmbKmMp.SelectedIndex = 0
                ' Any other value, including blank, selects index 1; Option Compare Text makes
                ' "km" match too.
                If DBFOpen.GetStrData(TMSCHTable, "KmMp").ToString.Trim = "KM" Then
                    CmbKmMp.SelectedIndex = 0
                Else
                    CmbKmMp.SelectedIndex = 1
                End If
                ' Null dates show as empty through ValueIsDbNull instead of a placeholder date,
                ' and BtnSave_Click writes them back as null.
                If TMSCHTable.Get("SchDate").IsNull = True Then
                    C1DSchDate.ValueIsDbNull = True
                Else
                    C1DSchDate.Value = TMSCHTable.Get("SchDate").Value
                End If
                If TMSCHTable.Get("MaintDate").IsNull = True Then
                    C1DMaintDate.ValueIsDbNull = True
                Else
                    C1DMaintDate.Value = TMSCHTable.Get("MaintDate").Value
                End If
                ' When Completed is null, the checkbox keeps its designer state.
                If TMSCHTable.Get("Completed").IsNull = False Then
                    ChkCompleted.Checked = CBool(TMSCHTable.Get("Completed").Value)
                End If
                C1DSchDate.Focus()
            End If

            ' This test sits inside the edit branch, so a new record is always editable whatever
            ' the mode.
            If cMode = "VIEW" Then
                C1NMileage.Enabled = False
                TxtMaintDesc.Enabled = False
                CmbKmMp.Enabled = False
                C1DSchDate.Enabled = False
                C1DMaintDate.Enabled = False
                BtnSave.Visible = False
                BtnCancel.Text = "E&xit"
                ' Position follows the form width; for example, a width of 400 gives Left = 153.
                BtnCancel.Left = Me.Width / 2 - 47
                ToolTip.SetToolTip(BtnCancel, "Close and Exit Vehicle Maintenance Schedule Screen")
                Me.Text = "Vehicle Maintenance Schedule"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs however the form closes, including after Save or Cancel set DialogResult.
    ''' </summary>
    Private Sub EditMaint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyClass.FormClosing
        nTruckId = 0 : nMaintId = 0
        lNewOrder = False : cMode = Nothing
        dSchDate = Nothing

        TMSCHTable.Close() : TMSCHTable.Dispose() : GC.Collect()
    End Sub

    Private Sub EditMaint_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyClass.KeyDown

        ' Enter is turned into Tab to move to the next control, and it is suppressed so the key
        ' itself goes no further.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    Private Sub EditMaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyClass.Load
        TMSCHTable = DBFOpen.OpenOneFile("MAINTSCH")

        ToolTip.SetToolTip(C1NMileage, "Enter Mileage when Maintenance is required")
        ToolTip.SetToolTip(TxtMaintDesc, "Enter Maintenance Description")
        ToolTip.SetToolTip(CmbKmMp, "Select Mileage measurement")
        ToolTip.SetToolTip(C1DSchDate, "Enter Scheduled Maintenance Date")
        ToolTip.SetToolTip(C1DMaintDate, "Enter Date Scheduled Maintenance completed")
        ToolTip.SetToolTip(ChkCompleted, "Check if Maintenance Scheduled is done")
        ToolTip.SetToolTip(BtnSave, "Save Scheduled Maintenance Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Scheduled Maintenance Screen")

        LoadMaintRec()

        C1SpellCheck.SetActiveSpellChecking(TxtMaintDesc, True)
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' An empty iRetVal together with DialogResult.No tells the caller that nothing was saved.
        iRetVal = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nId = nMaintId
        If lNewOrder = True Then
            ' A new row takes the next free MAINTID, and Insert starts a buffer that Post writes.
            nId = SysFunc.ReturnNextInt64Id("MAINTSCH", "MAINTID")
            TMSCHTable.Insert()
            TMSCHTable.PutInt64("MaintId", nId) : TMSCHTable.PutInt64("TruckId", nTruckId)
            nMaintId = nId
        Else
            'Position to the Maintsch record
            If TMSCHTable.Find("MAINTID:" & nId, "MAINTSCH_MAINTID", False, False) = False Then
                MsgBox("Scheduled Maintenance Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Scheduled Maintenance Record")
                Exit Sub
            End If
            If DBFOpen.LockRecord(TMSCHTable, "Scheduled Maintenance record") = False Then
                MsgBox("Scheduled Maintenance Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Scheduled Maintenance Record")
                Exit Sub
            End If
        End If

        TMSCHTable.PutString("MaintDesc", TxtMaintDesc.Text.ToString.Trim)
        TMSCHTable.PutDouble("Mileage", C1NMileage.Value)
        ' Stores the combo's displayed text, which LoadMaintRec compares with "KM" when reading it
        ' back.
        TMSCHTable.PutString("KmMp", CmbKmMp.Text.ToString.Trim)
        If C1DSchDate.ValueIsDbNull = False Then
            TMSCHTable.PutDateTime("SchDate", C1DSchDate.Value)
        Else
            TMSCHTable.PutNull("SchDate")
        End If
        If C1DMaintDate.ValueIsDbNull = False Then
            TMSCHTable.PutDateTime("MaintDate", C1DMaintDate.Value)
        Else
            TMSCHTable.PutNull("MaintDate")
        End If

        TMSCHTable.PutBoolean("Completed", ChkCompleted.Checked)

        ' Every save stamps the current user and time.
        TMSCHTable.PutString("UserId", iUserId.ToString.Trim)
        TMSCHTable.PutDateTime("ChgDate", Now)
        TMSCHTable.Post()
        ' Releases the row lock by the current row's id after posting.
        TMSCHTable.Unlock(TMSCHTable.CurrentRow.RowId)

        ' Str puts a leading space before non-negative numbers, so id 42 is returned as " 42".
        iRetVal = Str(nId)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK      'End maint
    End Sub

End Class
