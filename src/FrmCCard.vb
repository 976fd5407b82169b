Imports VistaDB.Provider
Imports VistaDB.DDA

Public Class FrmCCard
    ''' <summary>
    ''' Id of the card row being edited. It is set by the constructor and replaced by the newly
    ''' assigned id after an insert.
    ''' </summary>
    Dim nCCId As Long
    ''' <summary>
    ''' Customer id. TxtCCNumber_Validating pads it to 20 characters and stores it back, so that
    ''' padded value is what an insert later writes.
    ''' </summary>
    Dim cCustId As String
    Dim lNewCCNum As Boolean
    ''' <summary>
    ''' When True, BtnSave_Click refuses to save. It is set by LoadPTypeRec and by
    ''' TxtCCNumber_Validating.
    ''' </summary>
    Dim lAddErr As Boolean
    ''' <summary>
    ''' Card table opened in FrmCCard_Load and closed in FrmCCard_FormClosing. Every other handler
    ''' uses it without checking for Nothing.
    ''' </summary>
    Dim TCCTable As IVistaDBTable

    Private Sub LoadPTypeRec()
        ' A new card starts flagged as an error, so saving is blocked until TxtCCNumber_Validating
        ' accepts a non-blank number. An existing card starts clear.
        lAddErr = lNewCCNum

        TdbCVV.MaxLength = 4
        TdbCVV.EditMask = "9999"
        TdbCVV.MaskInfo.SaveLiterals = False

        '<<<<<< New Customer Credit Card Number  >>>>>>
        If lNewCCNum Then
            TxtCCNumber.Clear()
            If CmbPayType.Items.Count > 0 Then
                CmbPayType.SelectedIndex = 0
            End If
            TxtCCNumber.Clear()
            TxtNameOnCard.Clear()
            TdbCVV.Clear()
            CmbMonth.SelectedIndex = 0
            Dim iYear As Integer
            iYear = Now.Date.Year
            ' Str puts a leading space before a positive number, so Trim is needed for text such
            ' as "2025" to match the year items added by LoadPayType. A year outside that list
            ' gives -1, leaving no year selected.
            CmbYear.SelectedIndex = CmbYear.FindStringExact(Str(iYear).ToString.Trim)

            CmbPayType.Focus()
        Else
            '<<<<<< Modify Customer Credit Card Details  >>>>>>
            If TCCTable.Find("CCID:" & nCCId, "CCNUM_CCID", False, False) Then
                CmbPayType.SelectedIndex = CmbPayType.FindStringExact(GetStrData(TCCTable, "PAYTYPE"))
                TxtCCNumber.Text = GetStrData(TCCTable, "CCNUMBER").ToString.Trim
                TxtNameOnCard.Text = GetStrData(TCCTable, "NAMEONCARD").ToString.Trim
                TdbCVV.Value = GetStrData(TCCTable, "CVV").ToString.Trim

                ' Expiry is stored as month, slash, year, as built in BtnSave_Click. For
                ' "03/2027", characters 1-2 give "03" and characters 4-7 give "2027". Shorter
                ' values are skipped and the combos stay unchanged.
                Dim dMyDateM As String = GetStrData(TCCTable, "EXPIRYDATE").ToString.Trim
                Dim dMyDateY As String = dMyDateM.ToString
                If dMyDateM.ToString.Length >= 7 Then
                    dMyDateM = Mid(dMyDateM.ToString, 1, 2)
                    dMyDateY = Mid(dMyDateY.ToString, 4, 4)
                    CmbMonth.SelectedIndex = CmbMonth.FindStringExact(dMyDateM.ToString)
                    CmbYear.SelectedIndex = CmbYear.FindStringExact(dMyDateY.ToString)
                End If
                ' The number is part of the duplicate-check key in TxtCCNumber_Validating, so it
                ' cannot be edited on an existing card.
                TxtCCNumber.Enabled = False

                CmbPayType.Focus()
            End If
        End If
    End Sub

    Private Sub LoadPayType()
        Dim lFound As Boolean = True
        Dim daPayType As VistaDBDataAdapter
        Dim ds As New DataSet
        Dim i As Integer
        Dim iFirstYr As Integer
        Dim iCount As Integer

        ' Both the success path and the error path set lFound to False, so the body runs exactly
        ' once.
        Do While lFound = True
            Try
                daPayType = New VistaDBDataAdapter
                daPayType.SelectCommand = New VistaDBCommand("SELECT * FROM PAYTYPE WHERE REQNUMBER = True" & " ORDER BY PAYTYPE", SysVar.TConn)
                daPayType.Fill(ds, "PAYTYPE")
                lFound = False
                daPayType.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Payment Type Database Connection - SQL Error")
                If daPayType IsNot Nothing Then daPayType.Dispose()
                lFound = False
            End Try
        Loop

        ' The table exists only if Fill succeeded. After an SQL error the pay type list stays
        ' empty.
        If ds.Tables.Contains("PAYTYPE") Then
            For i = 0 To ds.Tables("PAYTYPE").Rows.Count - 1 Step 1
                CmbPayType.Items.Add(ds.Tables("PAYTYPE").Rows(i).Item("PAYTYPE").ToString)
            Next i
        End If
        ds.Dispose()

        ' Fifty consecutive years, 2020 through 2069, fill the year list, which LoadPTypeRec later
        ' searches by exact text.
        iFirstYr = 2020
        For iCount = 1 To 50 Step 1
            CmbYear.Items.Add(Str(iFirstYr).ToString.Trim)
            iFirstYr += 1
        Next
    End Sub

    ''' <summary>
    ''' Clears the form's state and closes the table. This requires that FrmCCard_Load has already
    ''' opened TCCTable.
    ''' </summary>
    Private Sub FrmCCard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nCCId = Nothing
        cCustId = Nothing
        lNewCCNum = Nothing
        lAddErr = Nothing

        TCCTable.Close()
        TCCTable.Dispose()

        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control as Tab does. Suppressing the key stops the focused
    ''' control from also acting on Enter.
    ''' </summary>
    Private Sub FrmCCard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' For a new card nCId is not kept as the saved id, because BtnSave_Click assigns a fresh one.
    ''' </summary>
    Public Sub New(ByVal nCId As Long, ByVal cCust As String, ByVal lNew As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        '<<<<<<   Customer Credit Card Id   >>>>>
        nCCId = nCId

        '<<<<<<   Customer Id   >>>>>
        cCustId = cCust.ToString

        '<<<<<<   New Customer Credit Card Number   >>>>>
        lNewCCNum = lNew
    End Sub

    Private Sub FrmCCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '<<<<<< Credit Card Table >>>>>
        TCCTable = OpenOneFile("CCNUM")

        ToolTip.SetToolTip(CmbPayType, "Select Card Type")
        ToolTip.SetToolTip(TxtCCNumber, "Enter Card Number")
        ToolTip.SetToolTip(TxtNameOnCard, "Enter Name on the Card")
        ToolTip.SetToolTip(TdbCVV, "Enter Card Verification Value / Code (CVV/CVC)")
        ToolTip.SetToolTip(CmbMonth, "Select Month of Expiry")
        ToolTip.SetToolTip(CmbYear, "Select Year of Expiry")
        ToolTip.SetToolTip(BtnSave, "Save Customer Credit Card Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Customer Credit Card Edit Screen")

        TxtCCNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper

        ' Pay types and years must be loaded first so LoadPTypeRec can select items by their text.
        LoadPayType()
        LoadPTypeRec()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        '<<<<<<   Returning Customer Credit Card ID  >>>>>
        SysVar.iRetVal = ""

        DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' An existing card keeps its id; a new card gets the next CCID below.
        Dim nCCardId As Long = nCCId

        If lAddErr Then
            MsgBox("Error in Customer Credit Card Number Entered.  Please Re-Enter Customer Credit Card Number", MsgBoxStyle.Critical, "Add Customer Credit Card Record")
            Exit Sub
        End If

        If lNewCCNum Then
            '<<<<<<   New Customer Credit Card No  >>>>>>
            nCCardId = ReturnNextInt64Id("CCNUM", "CCID")

            ' CCID and CUST_ID are written only on insert, so an edit keeps the row's original key
            ' fields.
            TCCTable.Insert()
            TCCTable.PutInt64("CCID", nCCardId)
            TCCTable.PutString("CUST_ID", cCustId.ToString)

            '<<<<<<   Returning Customer Credit Card ID  >>>>>
            nCCId = nCCardId
        Else
            '<<<<<<     Customer Credit Card No Already on File   >>>>>
            If Not TCCTable.Find("CCID:" & nCCId, "CCNUM_CCID", False, False) Then
                MsgBox("Customer Credit Card Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Customer Credit Card Record")
                Exit Sub
            End If
            ' On the edit path the row must be found and then locked before any field is
            ' overwritten. Either failure exits without writing anything.
            If Not LockRecord(TCCTable, "Customer Credit Card Record") Then
                MsgBox("Customer Credit Card Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Customer Credit Card Record")
                Exit Sub
            End If
        End If

        TCCTable.PutString("PayType", CmbPayType.Text.ToString.Trim.ToUpper)
        ' Only trailing spaces are trimmed, so any leading characters are kept as typed.
        TCCTable.PutString("CCNumber", TxtCCNumber.Text.ToString.TrimEnd)
        TCCTable.PutString("NameOnCard", TxtNameOnCard.Text.ToString.Trim)
        TCCTable.PutString("CVV", TdbCVV.Value.ToString.Trim)

        Dim cExpDate As String = CmbMonth.Text.ToString.Trim & "/" & CmbYear.Text.ToString.Trim
        TCCTable.PutString("ExpiryDate", cExpDate.ToString.Trim)

        TCCTable.Post()
        ' Releases the lock on the row just posted.
        TCCTable.Unlock(TCCTable.CurrentRow.RowId)

        '<<<<<<   Returning Customer Credit Card ID  >>>>>
        SysVar.iRetVal = Str(nCCardId)

        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TxtCCNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCCNumber.Validating
        Dim cPayType As String = CmbPayType.Text.ToString.Trim
        Dim cCardNumber As String = TxtCCNumber.Text.ToString.Trim
        ' Each validation starts clear; only a blank or duplicate number sets the flag again.
        lAddErr = False

        If cCardNumber.ToString.Length > 0 Then
            ' Customer id, pay type and number are each padded to 20 characters by FillInSpace
            ' before being placed in the lookup key.
            cCustId = FillInSpace(cCustId.ToString, 20)
            cPayType = FillInSpace(cPayType.ToString, 20)
            cCardNumber = FillInSpace(cCardNumber.ToString, 20)
            ' A duplicate means a match on number, pay type and customer together. The same number
            ' under another pay type or another customer passes.
            If TCCTable.Find("CCNUMBER:" & PrepareStr(cCardNumber.ToString) & ";" & _
                "PAYTYPE:" & PrepareStr(cPayType.ToString) & ";" & _
                "CUST_ID:" & PrepareStr(cCustId.ToString), "CCNUM_CCNUMBER", False, False) Then
                lAddErr = True
                MsgBox("Credit Card Number already on file under Customer", MsgBoxStyle.Critical, "Credit Card Number Validation")
            End If
        Else
            lAddErr = True
            MsgBox("Blank Credit Card Number", MsgBoxStyle.Critical, "Credit Card Number Validation")
        End If
    End Sub
End Class
