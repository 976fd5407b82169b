' Edits one row of the STAFF table in a dialog form. Load opens the table into TEMPTable, sets
' tooltips and upper-casing, then calls LoadEmpRec. For a new employee LoadEmpRec fills blanks and
' client defaults; otherwise it finds the row by the STAFF_ID key and copies its columns into the
' controls. Save either inserts a row or refinds and locks the existing one, writes every control
' back, posts, unlocks and returns the ID through iRetVal. TEMPTable is shared by all handlers
' until FormClosing closes it, and lAddErr carries an ID validation failure forward to Save.
Option Compare Text

Imports System.ComponentModel
Imports VistaDB.DDA
Imports VistaDB

Public Class EmpEdit
    ''' <summary>
    ''' ID of the employee being edited, given by the caller; it is upper-cased and passed through
    ''' FillInSpace to 20 characters before each lookup.
    ''' </summary>
    Dim cEmpId As String
    ''' <summary>
    ''' Set once at construction; it picks both the load path (blank or read) and the save path
    ''' (Insert or Find and lock).
    ''' </summary>
    Dim lNewEmp As Boolean
    ''' <summary>
    ''' True after TxtId validation finds the ID blank or already on file; Save refuses to write
    ''' while it is set.
    ''' </summary>
    Dim lAddErr As Boolean
    ''' <summary>
    ''' Open STAFF table, assigned in Load and closed and disposed in FormClosing, so it is usable
    ''' only between those two events.
    ''' </summary>
    Dim TEMPTable As IVistaDBTable

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Calls Me.New first so the designer controls exist before the fields are set; the record
    ''' itself is read later, in Load, once the table is open.
    ''' </summary>
    Friend Sub New(cCode As String, lNew As Boolean)
        Me.New()

        cEmpId = cCode.ToString()
        lNewEmp = lNew
    End Sub

    Private Sub LoadEmpRec()
        Dim cCountry As String

        lAddErr = False

        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        ' SaveLiterals off keeps the mask's literal characters out of the stored value, so the
        ' phone is stored without the brackets, space and dash.
        TdbPhone.MaskInfo.SaveLiterals = False

        cCountry = RetClientDefault("COUNTRY").ToString.Trim.ToUpper

        ' Option Compare Text makes this comparison case-insensitive. Any other country, including
        ' a blank default, gets the 3-2-4 dash mask. Both masks are 9 digits plus 2 dashes, which
        ' fits the MaxLength of 11.
        If cCountry = "CANADA" Then
            TdbSinNo.MaxLength = 11
            TdbSinNo.EditMask = "999-999-999"
        Else
            TdbSinNo.MaxLength = 11
            TdbSinNo.EditMask = "999-99-9999"
        End If
        TdbSinNo.MaskInfo.SaveLiterals = False

        TdbCellNo.MaxLength = 14
        TdbCellNo.EditMask = "(999) 999-9999"
        TdbCellNo.MaskInfo.SaveLiterals = False

        ' New record: the controls are reset, and province, country and both phone numbers are
        ' seeded from the client defaults. Returning here leaves TxtId enabled so the user can
        ' type a new ID.
        If lNewEmp = True Then
            TxtId.Clear()
            TxtLastName.Clear()
            TxtFirstName.Clear()
            TxtAddr1.Clear()
            TxtAddr2.Clear()
            C1NHourRate.Value = 0
            C1NSalary.Value = 0
            TxtCity.Clear()
            TxtProvince.Text = RetClientDefault("PROVINCE")
            TxtCountry.Text = RetClientDefault("COUNTRY")
            TxtPostalCode.Clear()
            TdbPhone.Clear()
            TdbPhone.Value = RetClientDefault("PHONE")
            TdbCellNo.Clear()
            TdbCellNo.Value = RetClientDefault("PHONE")
            TxtEMail.Clear()
            TxtPosition.Clear()
            TdbSinNo.Value = ""
            ChkActive.Checked = True
            C1DStartDate.Value = Now.Date
            C1DBirthDate.Clear()
            C1DEndDate.Clear()
            ChkActive.Checked = True
            TxtId.Focus()

            Exit Sub
        End If

        'Find existing Employee record in table
        cEmpId = cEmpId.ToString.Trim.ToUpper
        ' This normalization matches BtnSave and TxtId_Validating, so all three build the same key
        ' string. For example, "e12" becomes "E12" and then goes through FillInSpace to 20
        ' characters.
        If cEmpId.ToString.Length < 20 Then
            cEmpId = FillInSpace(cEmpId.ToString, 20)
        End If

        ' If no row matches, the controls are left as they are and TxtId stays enabled.
        If TEMPTable.Find("ID:" + PrepareStr(cEmpId.ToString), "STAFF_ID", False, False) = False Then
            Exit Sub
        End If

        TxtId.Text = GetStrData(TEMPTable, "Id").ToString.Trim
        TxtLastName.Text = GetStrData(TEMPTable, "LastName").ToString.Trim
        TxtFirstName.Text = GetStrData(TEMPTable, "FirstName").ToString.Trim
        TxtAddr1.Text = GetStrData(TEMPTable, "Addr1").ToString.Trim
        TxtAddr2.Text = GetStrData(TEMPTable, "Addr2").ToString.Trim
        TxtCity.Text = GetStrData(TEMPTable, "City").ToString.Trim
        TxtProvince.Text = GetStrData(TEMPTable, "Province").ToString.Trim
        TxtPostalCode.Text = GetStrData(TEMPTable, "PostalCode").ToString.Trim
        TdbPhone.Value = GetStrData(TEMPTable, "Phone").ToString.Trim
        TdbSinNo.Value = GetStrData(TEMPTable, "SinNo").ToString.Trim
        C1NHourRate.Value = GetDoubleData(TEMPTable, "HourRate")

        C1NSalary.Value = GetDoubleData(TEMPTable, "Salary")


        TdbCellNo.Value = GetStrData(TEMPTable, "CellNo").ToString.Trim
        TxtPosition.Text = GetStrData(TEMPTable, "Position").ToString.Trim
        TxtEMail.Text = GetStrData(TEMPTable, "EMail").ToString.Trim
        TxtCountry.Text = GetStrData(TEMPTable, "Country").ToString.Trim
        ChkActive.Checked = GetBooleanData(TEMPTable, "Active")

        ' Null date columns clear the control instead of assigning a value. At Save, ValueIsDbNull
        ' then reports them as null and PutNull writes them back unchanged.
        If TEMPTable.Get("StartDate").IsNull Then
            C1DStartDate.Clear()
        Else
            C1DStartDate.Value = TEMPTable.Get("StartDate").Value
        End If

        If TEMPTable.Get("BirthDate").IsNull Then
            C1DBirthDate.Clear()
        Else
            C1DBirthDate.Value = TEMPTable.Get("BirthDate").Value
        End If

        If TEMPTable.Get("EndDate").IsNull Then
            C1DEndDate.Clear()
        Else
            C1DEndDate.Value = TEMPTable.Get("EndDate").Value
        End If

        ' The ID is the key Save uses to find this row again, so it cannot be edited on an
        ' existing record.
        TxtId.Enabled = False

        TxtFirstName.Focus()
    End Sub

    ''' <summary>
    ''' Runs however the dialog closes, whether through Save, Cancel or the window frame, so the
    ''' table is released in every case.
    ''' </summary>
    Private Sub EmpEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        lAddErr = False
        cEmpId = Nothing
        lNewEmp = False
        TEMPTable.Close()
        TEMPTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' When the form receives Enter, it moves focus like Tab. SuppressKeyPress keeps the Enter from
    ''' also reaching the focused control.
    ''' </summary>
    Private Sub EmpEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub EmpEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The table must be open before LoadEmpRec, which reads from it.
        TEMPTable = OpenOneFile("STAFF")

        ToolTip.SetToolTip(TxtId, "Enter Unique Employee ID")
        ToolTip.SetToolTip(TxtLastName, "Employee Last Name")
        ToolTip.SetToolTip(TxtFirstName, "Employee First Name")
        ToolTip.SetToolTip(TxtAddr1, "Mailing Address Line 1")
        ToolTip.SetToolTip(TxtAddr2, "Mailing Address Line 2")
        ToolTip.SetToolTip(TxtCity, "Mailing City")
        ToolTip.SetToolTip(TxtProvince, "Mailing Province")
        ToolTip.SetToolTip(TxtPostalCode, "Mailing Postal Code")
        ToolTip.SetToolTip(TdbPhone, "Telephone Number")
        ToolTip.SetToolTip(TdbSinNo, "Employee S.I.N / S.S.N Number")
        ToolTip.SetToolTip(TxtEMail, "Employee - E-Mail Address")
        ToolTip.SetToolTip(TxtPosition, "Employee Employment Position")
        ToolTip.SetToolTip(TdbCellNo, "Employee Cellular Number")
        ToolTip.SetToolTip(C1NSalary, "Employee - If Salaried Employee - Enter Salary per pay period")
        ToolTip.SetToolTip(C1NHourRate, "Employee - If paid on Hourly basis - Enter Hourly Rate")
        ToolTip.SetToolTip(C1DStartDate, "Enter First Day of Employment - Date")
        ToolTip.SetToolTip(C1DEndDate, "Enter last day of employment")
        ToolTip.SetToolTip(TxtCountry, "Mailing Address - Country")
        ToolTip.SetToolTip(ChkActive, "Check for active - current employee")
        ToolTip.SetToolTip(C1DBirthDate, "Enter Employee Date of Birth")
        ToolTip.SetToolTip(BtnSave, "Save Employee Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Employee Edit Screen")


        ' Upper-casing the ID as it is typed matches the upper-cased keys used in every lookup.
        TxtId.CharacterCasing = CharacterCasing.Upper
        TxtProvince.CharacterCasing = CharacterCasing.Upper
        TxtPostalCode.CharacterCasing = CharacterCasing.Upper

        LoadEmpRec()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' An empty iRetVal tells the caller nothing was saved; setting DialogResult closes the
        ' modal form.
        iRetVal = ""
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' lAddErr is set only by TxtId validation, so a blank or duplicate ID blocks the save
        ' before any row is inserted or locked.
        If lAddErr = True Then
            MsgBox("Error in Employee ID.  Please Re-Enter Code", MsgBoxStyle.Critical, "Add Employee Record")
            Exit Sub
        End If

        'Find existing Employee record in table
        If lNewEmp = True Then
            TEMPTable.Insert()
        Else
            cEmpId = cEmpId.ToString.Trim.ToUpper
            If cEmpId.ToString.Length < 20 Then
                cEmpId = FillInSpace(cEmpId.ToString, 20)
            End If

            ' An existing row must be found again and locked before writing; if either step fails,
            ' nothing is written.
            If TEMPTable.Find("ID:" + PrepareStr(cEmpId.ToString), "STAFF_ID", False, False) = False Then
                MsgBox("Employee Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Employee Record")
                Exit Sub
            End If

            If LockRecord(TEMPTable, "Employee Record") = False Then
                MsgBox("Employee Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Employee Record")
                Exit Sub
            End If
        End If

        ' Only the ID is trimmed and upper-cased; the other text fields are stored exactly as
        ' typed.
        TEMPTable.PutString("Id", TxtId.Text.ToString.Trim.ToUpper)
        TEMPTable.PutString("LastName", TxtLastName.Text.ToString)
        TEMPTable.PutString("FirstName", TxtFirstName.Text.ToString)
        TEMPTable.PutString("Addr1", TxtAddr1.Text.ToString)
        TEMPTable.PutString("Addr2", TxtAddr2.Text.ToString)
        TEMPTable.PutString("City", TxtCity.Text.ToString)
        TEMPTable.PutString("PostalCode", TxtPostalCode.Text.ToString)
        TEMPTable.PutString("Province", TxtProvince.Text.ToString)
        ' Masked fields that are empty are written as null rather than as an empty string.
        If TdbPhone.ValueIsDbNull = False Then
            TEMPTable.PutString("Phone", TdbPhone.Value)
        Else
            TEMPTable.PutNull("Phone")
        End If
        ' The SIN is always written as a string, so a value cleared by its validator is saved as
        ' empty text.
        TEMPTable.PutString("Sinno", TdbSinNo.Value.ToString)
        TEMPTable.PutString("Position", TxtPosition.Text.ToString)
        TEMPTable.PutString("EMail", TxtEMail.Text.ToString)
        TEMPTable.PutString("Country", TxtCountry.Text.ToString)
        If TdbCellNo.ValueIsDbNull = False Then
            TEMPTable.PutString("CellNo", TdbCellNo.Value)
        Else
            TEMPTable.PutNull("CellNo")
        End If
        TEMPTable.PutBoolean("Active", ChkActive.Checked)
        TEMPTable.PutDouble("HourRate", C1NHourRate.Value)
        TEMPTable.PutDouble("Salary", C1NSalary.Value)
        If C1DStartDate.ValueIsDbNull = False Then
            TEMPTable.PutDateTime("StartDate", C1DStartDate.Value)
        Else
            TEMPTable.PutNull("StartDate")
        End If
        If C1DBirthDate.ValueIsDbNull = False Then
            TEMPTable.PutDateTime("BirthDate", C1DBirthDate.Value)
        Else
            TEMPTable.PutNull("BirthDate")
        End If
        If C1DEndDate.ValueIsDbNull = False Then
            TEMPTable.PutDateTime("EndDate", C1DEndDate.Value)
        Else
            TEMPTable.PutNull("EndDate")
        End If
        ' Every save stamps the current user and time on the row.
        TEMPTable.PutString("UserId", iUserId.ToString.Trim)
        TEMPTable.PutDateTime("ChgDate", Now)
        ' Post commits the insert or the edit, and then the lock on the current row is released.
        TEMPTable.Post()
        TEMPTable.Unlock(TEMPTable.CurrentRow.RowId)

        ' The caller reads the saved ID from iRetVal once DialogResult is OK.
        iRetVal = TxtId.Text.ToString

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub TxtId_Validating(sender As Object, e As CancelEventArgs) Handles TxtId.Validating
        Dim cCode As String

        cCode = TxtId.Text.ToString.Trim.ToUpper

        ' Reset first so that a corrected ID clears an earlier error.
        lAddErr = False

        If cCode.ToString.Length > 0 Then
            cCode = FillInSpace(cCode.ToString, 20)

            ' Any match means the ID is already used. Clearing the box and setting e.Cancel keeps
            ' focus on TxtId until the user enters a unique ID.
            If TEMPTable.Find("ID:" + PrepareStr(cCode.ToString), "STAFF_ID", False, False) = True Then
                lAddErr = True
                MsgBox("Employee ID Already on File. Please Enter a Unique Employee ID!", MsgBoxStyle.Critical, "Employee ID Validation")
                TxtId.Clear()
                e.Cancel = True
            End If
        Else
            ' A blank ID shows the message but does not cancel, so focus can leave; lAddErr then
            ' blocks the save instead.
            MsgBox("Blank Employee ID. Please Enter a Unique Employee ID!", MsgBoxStyle.Critical, "Employee ID Validation")
            lAddErr = True
        End If
    End Sub

    Private Sub TdbSinNo_Validating(sender As Object, e As CancelEventArgs) Handles TdbSinNo.Validating
        Dim cSinNo As String

        cSinNo = TdbSinNo.Value.ToString.Trim

        ' A blank SIN is accepted. A non-blank value that SinCheck rejects is cleared, but focus
        ' is not held, so the field can be left empty.
        If cSinNo.ToString.Trim.Length > 0 Then
            If SinCheck(cSinNo.ToString) = False Then
                TdbSinNo.Clear()
            End If
        End If
    End Sub
End Class
