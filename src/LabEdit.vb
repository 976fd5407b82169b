' Edits one labour rate code record in the LABOUR table through a dialog, either as a new record
' or as an existing one chosen by code. The caller passes the code and a new/existing flag to the
' constructor. Load opens the table, picks the Labour/Labor wording and tooltips, and then
' LoadLabourRec fills the controls from the record or, for a new one, from the SYSVALUE default
' rates. While the user edits, Validating handlers reject duplicate rate codes and unknown
' category codes, and copy a rate into its taxable-amount box while that box is still zero. Save
' inserts a row, or finds and locks the existing one, then writes every field, posts, unlocks and
' returns the code in SysVar.iRetVal; closing the form closes the table. Option Compare Text makes
' = string comparisons in this file ignore case.
Option Compare Text

Imports C1.Win.C1Input
Imports System.ComponentModel
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class LabEdit
    ''' <summary>
    ''' Rate code being edited, as passed by the caller. Load and save upper-case it and pass it
    ''' through FillInSpace with width 20 when it is shorter than 20, so both build the same LABNO
    ''' index key.
    ''' </summary>
    Private cLabNo As String
    ''' <summary>
    ''' Holds either "Labour" or "Labor", chosen in Load. Every caption, tooltip and message uses
    ''' it, so the wording stays consistent across the form.
    ''' </summary>
    Private cLabSpell As String
    ''' <summary>
    ''' True when the dialog creates a record. It selects the blank-with-defaults path in
    ''' LoadLabourRec and the Insert path in BtnSave_Click.
    ''' </summary>
    Private lNewLabNo As Boolean

    ''' <summary>
    ''' Set by TxtLabNo_Validating for a blank or duplicate code; while it is True, BtnSave_Click
    ''' refuses to write. LoadLabourRec clears it at the start.
    ''' </summary>
    Private lAddErr As Boolean
    ''' <summary>
    ''' LABOUR table handle, opened in Load and closed in FormClosing. The Put calls in
    ''' BtnSave_Click write to its current row, so any Find on it moves the row that Save will
    ''' change.
    ''' </summary>
    Private TLABTable As IVistaDBTable


    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' cCode must not be Nothing, since ToString is called on it here. The values are only stored;
    ''' the record itself is read later, in Load.
    ''' </summary>
    Friend Sub New(ByVal cCode As String, ByVal lNew As Boolean)
        Me.New()
        cLabNo = cCode.ToString
        lNewLabNo = lNew
    End Sub
    ''' <summary>
    ''' Opens the category lookup, seeded with the current category text. SysVar.iStrData is set to
    ''' a single space first so a stale value from an earlier lookup is not read back. Only an OK
    ''' result copies it into TxtCatCode, and the dialog is disposed either way.
    ''' </summary>
    Private Sub LookLabourCat()
        SysVar.iStrData = " "
        Dim LookForm As LookLabCat = New LookLabCat(TxtCatCode.Text.ToString)
        If LookForm.ShowDialog = DialogResult.OK Then
            TxtCatCode.Text = SysVar.iStrData.ToString
        End If
        LookForm.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the controls for the current mode. For a new record, fields are zeroed or cleared and
    ''' the rate boxes are then seeded from the system defaults. For an existing record, the record
    ''' is looked up and copied in; if the lookup finds nothing, the controls stay as designed.
    ''' </summary>
    Private Sub LoadLabourRec()
        lAddErr = False
        If lNewLabNo Then
            TxtLabNo.Clear()
            TxtDescription.Clear()
            TxtCatCode.Clear()
            C1NPrice.Value = 0
            C1NPrice2.Value = 0
            C1NPrice3.Value = 0
            C1NFleetPrice.Value = 0
            C1NFleetPstAmt.Value = 0
            C1NPstAmt.Value = 0
            C1NPstAmt2.Value = 0
            C1NPstAmt3.Value = 0
            ChkNoSupYn.Checked = False

            Dim Ds As New DataSet
            Dim SqlCmd1 As String

            Dim [cStr] As String

            [cStr] = "FLEETLABRATE, LABRATE, LABRATE2, LABRATE3"

            SqlCmd1 = "SELECT " & [cStr].ToString & " FROM SYSVALUE"

            Dim zCnt1 As Integer
            Try
                Dim Da1 As New VistaDBDataAdapter
                Da1.SelectCommand = New VistaDBCommand(SqlCmd1.ToString, SysVar.TConn)

                Da1.Fill(Ds, "SYSVALUE")
                Da1.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "System Defaults Database Connection - SQL Error")
                ' If the query fails, an empty SYSVALUE table is added so the loop below finds
                ' zero rows instead of failing on a missing table.
                If Not Ds.Tables.Contains("SYSVALUE") Then Ds.Tables.Add("SYSVALUE")
            End Try

            ' Each row overwrites the same boxes, so with several rows the last one wins; with
            ' none, the boxes keep the zeros set above. Each default rate fills both its price box
            ' and its taxable-amount box, e.g. LABRATE 85 gives Price 85 and PstAmt 85.
            For zCnt1 = 0 To Ds.Tables("SYSVALUE").Rows.Count - 1
                C1NFleetPrice.Value = Ds.Tables("SYSVALUE").Rows(zCnt1).Item("FLEETLABRATE")
                C1NFleetPstAmt.Value = Ds.Tables("SYSVALUE").Rows(zCnt1).Item("FLEETLABRATE")
                C1NPrice.Value = Ds.Tables("SYSVALUE").Rows(zCnt1).Item("LABRATE")
                C1NPstAmt.Value = Ds.Tables("SYSVALUE").Rows(zCnt1).Item("LABRATE")
                C1NPrice2.Value = Ds.Tables("SYSVALUE").Rows(zCnt1).Item("LABRATE2")
                C1NPstAmt2.Value = Ds.Tables("SYSVALUE").Rows(zCnt1).Item("LABRATE2")
                C1NPrice3.Value = Ds.Tables("SYSVALUE").Rows(zCnt1).Item("LABRATE3")
                C1NPstAmt3.Value = Ds.Tables("SYSVALUE").Rows(zCnt1).Item("LABRATE3")
            Next zCnt1
            Ds.Dispose()

            ChkOverRideTax.Checked = False

            ' Each tax checkbox is shown only when its tax name text is non-blank, and its caption
            ' is built from that text. The PST name also goes into the four taxable-amount labels.
            If SysVar.iPstText.ToString.Trim.Length > 0 Then
                ChkChgPst.Visible = True
                ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString
                LblHourPst.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Amount -  Regular Rate Per Hour:"
                LblHourPst2.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Amount -  2nd Rate Per Hour:"
                LblHourPst3.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Amount -  3rd Rate Per Hour:"
                LblFleetPst.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Amount -  Fleet Price Per Hour:"
            Else
                ChkChgPst.Visible = False
            End If

            If SysVar.iGstText.ToString.Trim.Length > 0 Then
                ChkChgGST.Visible = True
                ChkChgGST.Text = "Charge " & SysVar.iGstText.ToString.Trim
            Else
                ChkChgGST.Visible = False
            End If

            If SysVar.iOtherTax1Text.ToString.Trim.Length > 0 Then
                ChkChgOtherTax1.Visible = True
                ChkChgOtherTax1.Text = "Charge " & SysVar.iOtherTax1Text.ToString
            Else
                ChkChgOtherTax1.Visible = False
            End If

            If SysVar.iOtherTax2Text.ToString.Trim.Length > 0 Then
                ChkChgOtherTax2.Visible = True
                ChkChgOtherTax2.Text = "Charge " & SysVar.iOtherTax2Text.ToString
            Else
                ChkChgOtherTax2.Visible = False
            End If

            If SysVar.iOtherTax3Text.ToString.Trim.Length > 0 Then
                ChkChgOtherTax3.Visible = True
                ChkChgOtherTax3.Text = "Charge " & SysVar.iOtherTax3Text.ToString
            Else
                ChkChgOtherTax3.Visible = False
            End If

            If SysVar.iOtherTax4Text.ToString.Trim.Length > 0 Then
                ChkChgOtherTax4.Visible = True
                ChkChgOtherTax4.Text = "Charge " & SysVar.iOtherTax4Text.ToString
            Else
                ChkChgOtherTax4.Visible = False
            End If

            TxtLabNo.Focus()
        Else
            ' Normalises the code to the key form that TxtLabNo_Validating and BtnSave_Click also
            ' use: upper case, passed through FillInSpace with width 20 when shorter.
            cLabNo = cLabNo.ToString.Trim.ToUpper
            If cLabNo.ToString.Length < 20 Then
                cLabNo = SysFunc.FillInSpace(cLabNo.ToString, 20)
            End If

            ' Find asks for an exact key on the LABOUR_LABNO index, with partial matching and soft
            ' positioning both off.
            If TLABTable.Find("LABNO:" & SysFunc.PrepareStr(cLabNo.ToString), "LABOUR_LABNO", False, False) Then
                TxtLabNo.Text = DBFOpen.GetStrData(TLABTable, "LabNo").ToString.Trim
                TxtDescription.Text = DBFOpen.GetStrData(TLABTable, "Descript").ToString.Trim
                TxtCatCode.Text = DBFOpen.GetStrData(TLABTable, "CatCode").ToString.Trim

                C1NPrice.Value = DBFOpen.GetDoubleData(TLABTable, "Price")
                C1NPrice2.Value = DBFOpen.GetDoubleData(TLABTable, "Price2")
                C1NPrice3.Value = DBFOpen.GetDoubleData(TLABTable, "Price3")
                C1NFleetPrice.Value = DBFOpen.GetDoubleData(TLABTable, "FleetPrice")
                C1NHours.Value = DBFOpen.GetDoubleData(TLABTable, "Hours")
                C1NFleetPstAmt.Value = DBFOpen.GetDoubleData(TLABTable, "FleetPstAmt")
                C1NPstAmt.Value = DBFOpen.GetDoubleData(TLABTable, "PstAmt")
                C1NPstAmt2.Value = DBFOpen.GetDoubleData(TLABTable, "PstAmt2")
                C1NPstAmt3.Value = DBFOpen.GetDoubleData(TLABTable, "PstAmt3")

                ChkChgPst.Checked = DBFOpen.GetBooleanData(TLABTable, "ChgPst")
                ChkChgGST.Checked = DBFOpen.GetBooleanData(TLABTable, "ChgGst")
                ChkOverRideTax.Checked = DBFOpen.GetBooleanData(TLABTable, "OverRideTax")
                ChkChgOtherTax1.Checked = DBFOpen.GetBooleanData(TLABTable, "ChgOtherTax1")
                ChkChgOtherTax2.Checked = DBFOpen.GetBooleanData(TLABTable, "ChgOtherTax2")
                ChkChgOtherTax3.Checked = DBFOpen.GetBooleanData(TLABTable, "ChgOtherTax3")
                ChkChgOtherTax4.Checked = DBFOpen.GetBooleanData(TLABTable, "ChgOtherTax4")
                ChkNoSupYn.Checked = DBFOpen.GetBooleanData(TLABTable, "NoSupYn")

                ' Unlike the new-record path, the GST caption here comes from SysFunc.GetTaxText
                ' for GST at today's date. Visibility still depends on SysVar.iGstText.
                If SysVar.iGstText.ToString.Trim.Length > 0 Then
                    ChkChgGST.Visible = True
                    ChkChgGST.Text = "Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim
                Else
                    ChkChgGST.Visible = False
                End If

                If SysVar.iPstText.ToString.Trim.Length > 0 Then
                    ChkChgPst.Visible = True
                    ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString
                    LblHourPst.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Amount -  Regular Rate Per Hour:"
                    LblHourPst2.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Amount -  2nd Rate Per Hour:"
                    LblHourPst3.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Amount -  3rd Rate Per Hour:"
                    LblFleetPst.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Amount -  Fleet Price Per Hour:"
                Else
                    ChkChgPst.Visible = False
                End If

                If SysVar.iOtherTax1Text.ToString.Trim.Length > 0 Then
                    ChkChgOtherTax1.Visible = True
                    ChkChgOtherTax1.Text = "Charge " & SysVar.iOtherTax1Text.ToString
                Else
                    ChkChgOtherTax1.Visible = False
                End If

                If SysVar.iOtherTax2Text.ToString.Trim.Length > 0 Then
                    ChkChgOtherTax2.Visible = True
                    ChkChgOtherTax2.Text = "Charge " & SysVar.iOtherTax2Text.ToString
                Else
                    ChkChgOtherTax2.Visible = False
                End If

                If SysVar.iOtherTax3Text.ToString.Trim.Length > 0 Then
                    ChkChgOtherTax3.Visible = True
                    ChkChgOtherTax3.Text = "Charge " & SysVar.iOtherTax3Text.ToString
                Else
                    ChkChgOtherTax3.Visible = False
                End If

                If SysVar.iOtherTax4Text.ToString.Trim.Length > 0 Then
                    ChkChgOtherTax4.Visible = True
                    ChkChgOtherTax4.Text = "Charge " & SysVar.iOtherTax4Text.ToString
                Else
                    ChkChgOtherTax4.Visible = False
                End If

                ' The last user and change time are each appended to LblChg's existing text after
                ' two spaces, and only when present. ChgDate is checked for null before it is
                ' formatted.
                If DBFOpen.GetStrData(TLABTable, "UserId").ToString.Trim.Length > 0 Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & DBFOpen.GetStrData(TLABTable, "UserId").ToString.Trim
                End If

                If Not TLABTable.Get("ChgDate").IsNull Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(TLABTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If

                ' The code is the key of an existing record, so the box is disabled here, and
                ' focus starts on the description.
                TxtLabNo.Enabled = False
                TxtDescription.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the per-record state, then closes and disposes the table opened in Load. When the
    ''' form is shown with ShowDialog, setting DialogResult in Save or Cancel closes it and leads
    ''' here. GC.Collect then forces a full collection.
    ''' </summary>
    Private Sub LabEdit_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        cLabNo = Nothing
        lNewLabNo = False
        lAddErr = False
        cLabSpell = Nothing

        TLABTable.Close()
        TLABTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab, so Enter moves to the next control. The key press is suppressed so no
    ''' Enter reaches the focused control.
    ''' </summary>
    Private Sub LabEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' TLABTable must be open before LoadLabourRec runs, and cLabSpell must be set before the
    ''' tooltips and captions use it. RetIsItUS switches the wording to Labor.
    ''' </summary>
    Private Sub LabEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        TLABTable = DBFOpen.OpenOneFile("LABOUR")

        cLabSpell = "Labour"
        If SysFunc.RetIsItUS() Then
            cLabSpell = "Labor"
        End If

        ToolTip.SetToolTip(TxtLabNo, "Enter a Unique " & cLabSpell.ToString & " Rates Code")
        ToolTip.SetToolTip(TxtCatCode, "Enter " & cLabSpell.ToString & " Category Code. Press F5 or Double Click to search / browse " & cLabSpell.ToString & " Category List.")
        ToolTip.SetToolTip(TxtDescription, "Enter " & cLabSpell.ToString & " Code description")

        ToolTip.SetToolTip(C1NPrice, "Enter Regular Rate per hour to charge")
        ToolTip.SetToolTip(C1NPrice2, "Enter 2nd Rate per hour to charge")
        ToolTip.SetToolTip(C1NPrice3, "Enter 3rd Rate per hour to charge")
        ToolTip.SetToolTip(C1NFleetPrice, "Enter Price per hour to charge Fleet Customers")

        ToolTip.SetToolTip(ChkChgGST, "Check If " & SysVar.iGstText.ToString.Trim & " is to be applied")
        ToolTip.SetToolTip(ChkChgPst, "Check If " & SysVar.iPstText.ToString & " is to be applied")
        ToolTip.SetToolTip(ChkChgOtherTax1, "Check If " & SysVar.iOtherTax1Text.ToString & " is to be applied")
        ToolTip.SetToolTip(ChkChgOtherTax2, "Check If " & SysVar.iOtherTax2Text.ToString & " is to be applied")
        ToolTip.SetToolTip(ChkChgOtherTax3, "Check If " & SysVar.iOtherTax3Text.ToString & " is to be applied")
        ToolTip.SetToolTip(ChkChgOtherTax4, "Check If " & SysVar.iOtherTax4Text.ToString & " is to be applied")

        ToolTip.SetToolTip(C1NHours, "Enter Number of Hours to complete this task.")
        ToolTip.SetToolTip(ChkNoSupYn, "Check to NOT Charge Shop Supplies on this item.")

        ToolTip.SetToolTip(C1NFleetPstAmt, "Enter Fleet Price per hour that is subject to " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(C1NPstAmt, "Enter Regular Rate per hour that is subject to " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(C1NPstAmt2, "Enter 2nd Rate per hour that is subject to " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(C1NPstAmt3, "Enter 3rd Rate per hour that is subject to " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(ChkOverRideTax, "Check to over-ride customer sales tax exemptions. Apply all taxes - exemption do not apply.")

        ToolTip.SetToolTip(BtnSave, "Save " & cLabSpell.ToString & " Code Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit " & cLabSpell.ToString & " Rate Code Edit Screen")

        LblCatCap.Text = cLabSpell.ToString & " Category Code:"
        LblLabNo.Text = cLabSpell.ToString & " Rate Code:"

        ' Upper-case entry matches the upper-cased key that validation and save build.
        TxtLabNo.CharacterCasing = CharacterCasing.Upper
        LoadLabourRec()

        C1SpellCheck.SetActiveSpellChecking(TxtDescription, True)
    End Sub
    ''' <summary>
    ''' Empties SysVar.iRetVal so the caller receives no code, and returns No rather than Cancel.
    ''' Nothing is written.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        SysVar.iRetVal = ""
        DialogResult = DialogResult.No
    End Sub
    ''' <summary>
    ''' Writes the form to the LABOUR table in a fixed order. A new record gets its row from Insert;
    ''' an existing one is found again and locked so the Put calls land on it. Only after that are
    ''' the fields written; Post then saves, and Unlock releases the row. A failure to find or to
    ''' lock shows the same message and leaves without writing.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If lAddErr Then
            MsgBox("Error in " & cLabSpell.ToString & " Rates Code Entered.  Please Re-Enter " & cLabSpell.ToString & " Rate Code", 16, "Add " & cLabSpell.ToString & " Rate Code Record")
            Exit Sub
        End If

        If lNewLabNo Then
            ' Insert starts a new current row for the Put calls below. The taxable-amount fields
            ' get 0 here and are overwritten further down.
            TLABTable.Insert()

            TLABTable.PutDouble("FleetPstAmt", 0)
            TLABTable.PutDouble("PstAmt", 0)
            TLABTable.PutDouble("PstAmt2", 0)
            TLABTable.PutDouble("PstAmt3", 0)
        Else
            cLabNo = cLabNo.ToString.Trim.ToUpper
            If cLabNo.ToString.Length < 20 Then
                cLabNo = SysFunc.FillInSpace(cLabNo.ToString, 20)
            End If

            If Not TLABTable.Find("LABNO:" & SysFunc.PrepareStr(cLabNo.ToString), "LABOUR_LABNO", False, False) Then
                MsgBox(cLabSpell.ToString & " Rate Code Record Locked by another.  " & "Cannot Save record." & "", 16, "Save Changes to " & cLabSpell.ToString & " Rate Code Record")
                Exit Sub
            End If

            If Not DBFOpen.LockRecord(TLABTable, cLabSpell.ToString & " Definition record") Then
                MsgBox(cLabSpell.ToString & " Rate Code Record Locked by another.  " & "Cannot Save record." & "", 16, "Save Changes to " & cLabSpell.ToString & " Rate Code Record")
                Exit Sub
            End If
        End If

        ' A zero taxable amount falls back to the regular price, and the fleet one does too. For
        ' example, Price 85, FleetPrice 95 and FleetPstAmt 0 save FleetPstAmt as 85.
        If C1NFleetPstAmt.Value = 0 Then
            C1NFleetPstAmt.Value = C1NPrice.Value
        End If

        If C1NPstAmt.Value = 0 Then
            C1NPstAmt.Value = C1NPrice.Value
        End If

        ' Code and category are trimmed and upper-cased; the description is stored as typed.
        TLABTable.PutString("LabNo", TxtLabNo.Text.ToString.Trim.ToUpper)
        TLABTable.PutString("Descript", TxtDescription.Text.ToString)
        TLABTable.PutString("CatCode", TxtCatCode.Text.ToString.Trim.ToUpper)

        TLABTable.PutDouble("Price", C1NPrice.Value)
        TLABTable.PutDouble("Price2", C1NPrice2.Value)
        TLABTable.PutDouble("Price3", C1NPrice3.Value)
        TLABTable.PutDouble("FleetPrice", C1NFleetPrice.Value)
        TLABTable.PutDouble("Hours", C1NHours.Value)

        TLABTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        ' ChgGst is written from ChkChgGST, as ChgPst is from its box.
        TLABTable.PutBoolean("ChgGst", ChkChgGST.Checked)
        TLABTable.PutBoolean("ChgOtherTax1", ChkChgOtherTax1.Checked)
        TLABTable.PutBoolean("ChgOtherTax2", ChkChgOtherTax2.Checked)
        TLABTable.PutBoolean("ChgOtherTax3", ChkChgOtherTax3.Checked)
        TLABTable.PutBoolean("ChgOtherTax4", ChkChgOtherTax4.Checked)
        TLABTable.PutBoolean("OverRideTax", ChkOverRideTax.Checked)
        TLABTable.PutBoolean("NoSupYn", ChkNoSupYn.Checked)

        TLABTable.PutDouble("FleetPstAmt", C1NFleetPstAmt.Value)
        TLABTable.PutDouble("PstAmt", C1NPstAmt.Value)
        TLABTable.PutDouble("PstAmt2", C1NPstAmt2.Value)
        TLABTable.PutDouble("PstAmt3", C1NPstAmt3.Value)

        ' Stamps who saved and when; LoadLabourRec later shows these in LblChg.
        TLABTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TLABTable.PutDateTime("ChgDate", Now)

        TLABTable.Post()
        ' Releases the lock by the row id of the row just posted.
        TLABTable.Unlock(TLABTable.CurrentRow.RowId)

        ' The untrimmed code text goes back to the caller through SysVar.iRetVal.
        SysVar.iRetVal = TxtLabNo.Text.ToString

        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Checks a typed code. The local cLabNo shadows the field, so the field keeps the caller's
    ''' code. lAddErr is cleared first, so a corrected code lets Save through again.
    ''' </summary>
    Private Sub TxtLabNo_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtLabNo.Validating
        Dim cLabNo As String = TxtLabNo.Text.ToString.Trim.ToUpper

        lAddErr = False

        If cLabNo.ToString.Length > 0 Then
            If cLabNo.ToString.Length < 20 Then
                cLabNo = SysFunc.FillInSpace(cLabNo.ToString, 20)
            End If

            ' A match means the code is already taken. The box is cleared, and e.Cancel keeps
            ' focus in it.
            If TLABTable.Find("LABNO:" & SysFunc.PrepareStr(cLabNo.ToString), "LABOUR_LABNO", False, False) Then
                lAddErr = True
                MsgBox(cLabSpell.ToString & " Rate Code Already on File. Please Enter a Unique " & cLabSpell.ToString & " Rate Code!", MsgBoxStyle.Critical, cLabSpell.ToString & " Rate Code Validation")
                TxtLabNo.Clear()
                e.Cancel = True
            End If
        Else
            ' A blank code sets lAddErr but does not cancel, so focus may leave the box. Save then
            ' refuses until a code passes this check.
            MsgBox("Blank " & cLabSpell.ToString & " Rate Code. Please Enter a Unique " & cLabSpell.ToString & " Rate Code!", MsgBoxStyle.Critical, cLabSpell.ToString & " Rate Code Validation")
            lAddErr = True
        End If
    End Sub

    ''' <summary>
    ''' When focus leaves the regular rate, a zero fleet price and a zero taxable amount take its
    ''' value. For example, Price 85 with FleetPrice 0 and PstAmt 0 sets both to 85; non-zero values
    ''' are kept.
    ''' </summary>
    Private Sub C1NPrice_Validating(sender As Object, e As CancelEventArgs) Handles C1NPrice.Validating
        If C1NFleetPrice.Value = 0 Then
            C1NFleetPrice.Value = C1NPrice.Value
        End If

        If C1NPstAmt.Value = 0 Then
            C1NPstAmt.Value = C1NPrice.Value
        End If
    End Sub
    ''' <summary>
    ''' Same zero-only default rule, for the 2nd rate and its taxable amount.
    ''' </summary>
    Private Sub C1NPrice2_Validating(sender As Object, e As CancelEventArgs) Handles C1NPrice2.Validating
        If C1NPstAmt2.Value = 0 Then
            C1NPstAmt2.Value = C1NPrice2.Value
        End If
    End Sub

    ''' <summary>
    ''' Same zero-only default rule, for the 3rd rate and its taxable amount.
    ''' </summary>
    Private Sub C1NPrice3_Validating(sender As Object, e As CancelEventArgs) Handles C1NPrice3.Validating
        If C1NPstAmt3.Value = 0 Then
            C1NPstAmt3.Value = C1NPrice3.Value
        End If
    End Sub

    ''' <summary>
    ''' The fleet taxable amount follows the fleet price only while it is still zero.
    ''' </summary>
    Private Sub C1NFleetPrice_Validating(sender As Object, e As CancelEventArgs) Handles C1NFleetPrice.Validating
        If C1NFleetPstAmt.Value = 0 Then
            C1NFleetPstAmt.Value = C1NFleetPrice.Value
        End If
    End Sub

    ''' <summary>
    ''' Double-click and F5 both open the category lookup.
    ''' </summary>
    Private Sub TxtCatCode_DoubleClick(sender As Object, e As EventArgs) Handles TxtCatCode.DoubleClick
        LookLabourCat()
    End Sub
    Private Sub TxtCatCode_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCatCode.KeyDown
        If e.KeyCode = Keys.F5 Then
            ' Handled is set so F5 is not processed further by the text box.
            e.Handled = True
            LookLabourCat()
        End If
    End Sub

    ''' <summary>
    ''' An empty category is allowed. A non-empty one is padded via FillInSpace to width 20 and
    ''' looked up in LABCAT by CATCODE, and its CAT_DESC is shown in LblCatCode. A blank description
    ''' counts as not found: the box is cleared and e.Cancel keeps focus there, after which the
    ''' now-empty box passes.
    ''' </summary>
    Private Sub TxtCatCode_Validating(sender As Object, e As CancelEventArgs) Handles TxtCatCode.Validating
        Dim CCode As String = TxtCatCode.Text.ToString.ToUpper.Trim
        Dim CName As String

        ' The label is reset first so a description from an earlier code never stays beside a new
        ' or empty one.
        LblCatCode.ResetText()

        If CCode.ToString.Trim.Length > 0 Then
            CCode = SysFunc.FillInSpace(CCode.ToString, 20)

            CName = DBFOpen.ValidateIDReturnNameOrDecription("LABCAT", "CATCODE", CCode.ToString, "CAT_DESC", "").ToString.Trim
            If CName.ToString.Trim.Length > 0 Then
                LblCatCode.Text = CName.ToString.Trim
            Else
                MsgBox(cLabSpell.ToString & " Category Code NOT on File.", 16, cLabSpell.ToString & " Category Code Validation")
                TxtCatCode.Clear()
                e.Cancel = True
            End If
        End If
    End Sub
End Class
