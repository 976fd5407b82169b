' Maintains one decal purchase order in the DECPURCH table and, when it is saved, records every
' decal number in the order's range in the DECINV inventory table. The constructor stores the
' order number, the new-order flag and the mode. Load opens DECPURCH, and LoadDecalRec then clears
' the fields or fills them, locking them in VIEW mode. Save stops if TxtOrderNum_Validating set
' the error flag or ValDecalNum rejects the range; otherwise it inserts or locks the purchase row,
' writes it, and lets CreateDecalRecords expand the range. The DECPURCH handle is shared by all
' methods until FormClosing closes it, and the caller gets its result through iRetVal and
' DialogResult.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VistaDB.DDA
Imports VistaDB
Imports C1.Win.C1Input
Imports System.IO

Public Class EditOrder
    ''' <summary>
    ''' Order number handed in by the caller. LoadDecalRec and Save uppercase it and pad it to 20
    ''' characters before using it as a DECPURCH_ORDERNUM key.
    ''' </summary>
    Dim cOrderNum As String
    ''' <summary>
    ''' lNewOrder makes Save insert a row instead of finding and locking one; lAddErr is set by
    ''' TxtOrderNum_Validating, cleared by LoadDecalRec, and blocks Save while true.
    ''' </summary>
    Dim lNewOrder, lAddErr As Boolean
    ''' <summary>
    ''' Held trimmed and uppercased; only the value "VIEW" changes behaviour, making the form
    ''' read-only.
    ''' </summary>
    Dim cMode As String
    ''' <summary>
    ''' Opened in Load and closed in FormClosing. VB names ignore case, so TPURCHTABLE elsewhere is
    ''' this same field.
    ''' </summary>
    Dim TPURCHTable As IVistaDBTable
    ''' <summary>
    ''' Returns True only when the From and To numbers are well formed, share a prefix, are in
    ''' order, and overlap no decals of another order. For example, From "AB000100" and To
    ''' "AB000150" give prefix "AB" and the range 100 to 150; if another order holds "AB000140" to
    ''' "AB000200", then 140 &lt;= 150 and 200 &gt;= 100, so the range is rejected. Each failure
    ''' shows a message before returning False.
    ''' </summary>
    Private Function ValDecalNum() As Boolean
        ' Check for Decal Order Line on File, else Add
        Dim cFDec, cTDec, cDecAs, cATo, cOFDec, cOTDec As String
        Dim nLFromDecal, nLToDecal As Long
        Dim nLenAFrom, nCount As Integer
        Dim lNewVal As Boolean

        If String.IsNullOrEmpty(TxtFromDecal.Text.ToString.Trim()) Or String.IsNullOrEmpty(TxtToDecal.Text.ToString.Trim()) Then
            MsgBox("Error in Decal Numbers!", MsgBoxStyle.Critical, "Decal Number Validation")
            ValDecalNum = False
            Exit Function
        End If
        ' The lengths must match because CrDecNum pads every generated number to the From length,
        ' and the overlap scan only compares rows of that length.
        If TxtFromDecal.Text.ToString().Trim().Length <> TxtToDecal.Text.ToString().Trim().Length Then
            MsgBox("Error in Decal Numbers!", MsgBoxStyle.Critical, "Decal Number Validation")
            ValDecalNum = False
            Exit Function
        End If
        ' Six or more characters are required, so there are at least four digits after the
        ' two-letter prefix.
        If TxtFromDecal.Text.ToString().Trim().Length <= 5 Or TxtToDecal.Text.ToString().Trim().Length <= 5 Then  ' From or To Decal Number is too short
            MsgBox("Error in Decal Numbers!", MsgBoxStyle.Critical, "Decal Number Validation")
            ValDecalNum = False
            Exit Function
        End If

        ' Get FROM and TO Decal Numbers
        cFDec = TxtFromDecal.Text.ToString().Trim()
        cTDec = TxtToDecal.Text.ToString().Trim()

        'Get and Validate From and To Decal Alpha numbers
        cDecAs = Mid(cFDec.ToString(), 1, 2)
        If ValDecNum(cFDec.ToString()) = False Then
            MsgBox("Error in Decal Numbers!", MsgBoxStyle.Critical, "Decal Number Validation")
            ValDecalNum = False
            Exit Function
        End If
        If ValDecNum(cTDec.ToString()) = False Then
            MsgBox("Error in Decal Numbers!", MsgBoxStyle.Critical, "Decal Number Validation")
            ValDecalNum = False
            Exit Function
        End If

        ' Get and Validate Numeric values of From and To Decal numbers
        nLFromDecal = Val(Mid(cFDec.ToString(), 3))
        nLToDecal = Val(Mid(cTDec.ToString(), 3))
        ' The numeric parts are compared, and the To prefix must match the From prefix because
        ' every generated number uses the From prefix.
        If nLToDecal < nLFromDecal Or Mid(cTDec.ToString(), 1, 2) <> cDecAs.ToString() Then
            MsgBox("Error in Decal Numbers!", MsgBoxStyle.Critical, "Decal Number Validation")
            ValDecalNum = False
            Exit Function
        End If

        lNewVal = True

        Dim cOrdNum As String = TxtOrderNum.Text.ToString().Trim
        If cOrdNum.ToString().Trim().Length < 20 Then
            cOrdNum = FillInSpace(cOrdNum.ToString, 20)
        End If

        ' Run thru Decal Numbers and Check if these on file
        nLenAFrom = cFDec.ToString.Trim.Length

        ' Reject the range if it overlaps the range of any other order with the same prefix and length.
        TPURCHTable.ActiveIndex = "DECPURCH_ORDERNUM"
        TPURCHTable.First()
        ' Full scan of DECPURCH. Rows of the order being saved are skipped, so editing an order
        ' never conflicts with its own stored range. Two ranges overlap when each one starts at or
        ' before the other's end.
        Do While lNewVal And Not TPURCHTable.EndOfTable
            cOFDec = GetStrData(TPURCHTable, "FromDecal").ToString.Trim()
            cOTDec = GetStrData(TPURCHTable, "ToDecal").ToString.Trim()
            If GetStrData(TPURCHTable, "OrderNum").ToString.Trim() <> cOrdNum.ToString.Trim() And Mid(cOFDec, 1, 2) = cDecAs.ToString() And cOFDec.Length = nLenAFrom Then
                If Val(Mid(cOFDec, 3)) <= nLToDecal And Val(Mid(cOTDec, 3)) >= nLFromDecal Then
                    MsgBox("Error in Decal Number Range! Decal Number Already on File", MsgBoxStyle.Critical, "Decal Number Validation")
                    lNewVal = False
                End If
            End If
            TPURCHTable.Next()
        Loop
        If lNewVal = False Then
            ValDecalNum = False
            Exit Function
        End If

        ' Second pass, one number at a time: each number is rebuilt in its stored form and looked
        ' up in both the From and To indexes, so a range of N numbers costs 2N lookups.
        For nCount = nLFromDecal To nLToDecal
            ' Str puts a leading space before non-negative numbers, which Trim removes.
            cATo = Str(nCount).ToString.Trim()
            cATo = CrDecNum(cATo.ToString(), cDecAs.ToString(), nLenAFrom)
            ' Widened with FillInSpace to 15 characters, the same form CreateDecalRecords gives
            ' DECINV keys.
            cATo = FillInSpace(cATo.ToString, 15)
            ' Check if FROM Decal is on file, if it is loop thru and check if TO is also on file
            TPURCHTABLE.ActiveIndex = "DECPURCH_FROMDECAL"
            ' A match on another order rejects the range. A match on this order is accepted unless
            ' the next row in FROMDECAL order holds the same From value, meaning the value is
            ' stored twice.
            If TPURCHTABLE.Find("FROMDECAL:" & PrepareStr(cATo.ToString()), "DECPURCH_FROMDECAL", False, False) Then
                If GetStrData(TPURCHTABLE, "OrderNum").ToString.Trim() = cOrdNum.ToString.Trim() Then
                    'Check if TO Decal is the same as the FROM Decal
                    TPURCHTABLE.Next()
                    If GetStrData(TPURCHTABLE, "FromDecal").ToString.Trim() = cATo.ToString().Trim() Then
                        MsgBox("Error in Decal Number Range! Decal Number Already on File", MsgBoxStyle.Critical, "Decal Number Validation")
                        lNewVal = False
                        Exit For
                    End If
                Else
                    MsgBox("Error in Decal Number Range! Decal Number Already on File", MsgBoxStyle.Critical, "Decal Number Validation")
                    lNewVal = False
                    Exit For
                End If
            End If
            ' Check if TO Decal is on file, if it is loop thru and check if TO is also on file
            TPURCHTABLE.ActiveIndex = "DECPURCH_TODECAL"
            ' Same test as above, applied to the TO index and the ToDecal column.
            If TPURCHTABLE.Find("TODECAL:" & PrepareStr(cATo.ToString()), "DECPURCH_TODECAL", False, False) Then
                If GetStrData(TPURCHTABLE, "OrderNum").ToString.Trim() = cOrdNum.ToString.Trim() Then
                    'Check if TO Decal is the same as the TO Decal
                    TPURCHTABLE.Next()
                    If GetStrData(TPURCHTABLE, "ToDecal").ToString.Trim() = cATo.ToString().Trim() Then
                        MsgBox("Error in Decal Number Range! Decal Number Already on File", MsgBoxStyle.Critical, "Decal Number Validation")
                        lNewVal = False
                        Exit For
                    End If
                Else
                    MsgBox("Error in Decal Number Range! Decal Number Already on File", MsgBoxStyle.Critical, "Decal Number Validation")
                    lNewVal = False
                    Exit For
                End If
            End If
        Next
        ValDecalNum = lNewVal

    End Function
    ''' <summary>
    ''' Puts the prefix in front of the digits and zero-pads the digits so the whole string is nLen
    ''' long. Tracing "100", "AB", 8: nX runs 3, 4, 5 and adds a zero each time because nX + 2 is
    ''' not 8; at nX = 6 the loop exits, giving "AB000100". If the digits already fill the width,
    ''' the loop exits on its first pass.
    ''' </summary>
    Private Function CrDecNum(ByVal cDecNum As String, ByVal cTwo As String, ByVal nLen As Integer) As String
        ' Create Decal Alpha and Numeric Value for Record
        Dim cDecNo As String = cDecNum.ToString()
        For nX As Integer = cDecNum.ToString().Length To nLen
            If (nX + cTwo.ToString().Length) = nLen Then
                Exit For
            Else
                cDecNo = "0" + cDecNo.ToString
            End If
        Next
        cDecNo = cTwo.ToString() + cDecNo.ToString
        CrDecNum = cDecNo.ToString()
    End Function
    ''' <summary>
    ''' True when the first two characters are letters (any case, as InStr uses text comparison) and
    ''' every later character is a digit; "AB0001" passes and "A10001" fails.
    ''' </summary>
    Private Function ValDecNum(ByVal cDecNum As String) As Boolean
        Dim nCount As Integer
        Dim lNewVal As Boolean
        Dim cDecAs As String

        lNewVal = True
        cDecAs = Mid(cDecNum.ToString(), 1, 2)

        For nCount = 1 To 2
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(cDecAs.ToString(), nCount, 1), CompareMethod.Text) <= 0 Then
                lNewVal = False
            End If
        Next
        ' Digits are checked only when the prefix passed.
        If lNewVal Then
            For nCount = 3 To cDecNum.ToString().Length
                If Not IsNumeric(Mid(cDecNum.ToString(), nCount, 1)) Then
                    lNewVal = False
                End If
            Next
        End If
        ValDecNum = lNewVal
    End Function
    ''' <summary>
    ''' Runs only after ValDecalNum has accepted the range and the purchase row is posted. For each
    ''' number it builds the same key as ValDecalNum; it reassigns an existing decal to this order
    ''' or inserts a new one with the client name and zero truck and invoice.
    ''' </summary>
    Private Sub CreateDecalRecords()
        Dim nLFDecal As Long
        Dim nLTDecal As Long
        Dim nLenAFrom, nCount As Integer
        Dim cFDec As String
        Dim cTDec As String
        Dim cCompName As String
        Dim cOrderNum As String
        Dim cDecNum As String
        Dim cAlphaTwo As String

        ' Get FROM and TO Decal Numbers
        cFDec = TxtFromDecal.Text.ToString().Trim()
        cTDec = TxtToDecal.Text.ToString().Trim()
        ' Get FROM and TO Decal Alphanumeric strings. These should be the same for FROM and TO
        cAlphaTwo = Mid(cFDec.ToString(), 1, 2)
        nLFDecal = Val(Mid(cFDec.ToString(), 3))
        nLTDecal = Val(Mid(cTDec.ToString(), 3))
        
        'Get Company Name and Order Number
        cCompName = iClientName.ToString().Trim()
        cOrderNum = TxtOrderNum.Text.ToString().Trim
        If cOrderNum.ToString().Trim().Length < 20 Then
            cOrderNum = FillInSpace(cOrderNum.ToString, 20)
        End If

        ' Run thru Decal Numbers and Create Decal Inventory Records for this Order
        nLenAFrom = cFDec.ToString.Trim.Length
        ' Open Decal Database 
        Dim dTable As IVistaDBTable = OpenOneFile("DECINV")

        For nCount = nLFDecal To nLTDecal
            cDecNum = Str(nCount).ToString.Trim()
            cDecNum = CrDecNum(cDecNum.ToString(), cAlphaTwo.ToString(), nLenAFrom)
            cDecNum = FillInSpace(cDecNum.ToString, 15)

            If dTable.Find("DECAL:" & PrepareStr(cDecNum.ToString()), "DECINV_DECAL", False, False) Then
                ' If the lock fails the decal keeps its old order number and the loop carries on
                ' without a message.
                If LockRecord(dTable, "Decal record") Then
                    dTable.PutString("OrderNum", cOrderNum.ToString.Trim())
                    dTable.Post()
                    ' Releases the lock taken by LockRecord once the change is posted; the other
                    ' columns of an existing decal are left as they were.
                    dTable.Unlock(dTable.CurrentRow.RowId)
                End If
            Else
                dTable.Insert()
                dTable.PutString("OrderNum", cOrderNum.ToString.Trim())
                dTable.PutString("Decal", cDecNum.ToString().Trim())
                dTable.PutString("Company", cCompName.ToString().Trim())
                dTable.PutInt64("TruckId", 0)
                dTable.PutInt64("Invoice", 0)
                dTable.PutString("Cust_Id", " ")
                dTable.Post()
                dTable.Unlock(dTable.CurrentRow.RowId)
            End If
        Next
        dTable.Close()
        dTable.Dispose()
    End Sub

    Private Sub LoadDecalRec()
        lAddErr = False
        ' A new order starts blank, dated today, with a count of zero. The early return skips the
        ' VIEW layout below.
        If lNewOrder Then
            TxtOrderNum.Clear()
            TxtFromDecal.Clear()
            TxtToDecal.Clear()
            C1DPurchDate.Value = Now.Date
            C1NDecNum.Value = 0
            TxtOrderNum.Focus()
            Exit Sub
        End If
        ' Find the Decal Purchase Record and load it
        cOrderNum = cOrderNum.ToString.Trim.ToUpper()
        ' Padded to 20 to match the key form used by Save and TxtOrderNum_Validating.
        If cOrderNum.ToString().Length < 20 Then
            cOrderNum = FillInSpace(cOrderNum.ToString, 20)
        End If
        If TPURCHTABLE.Find("ORDERNUM:" & PrepareStr(cOrderNum.ToString()), "DECPURCH_ORDERNUM", False, False) Then
            TxtOrderNum.Text = GetStrData(TPURCHTABLE, "OrderNum").ToString.Trim()
            TxtFromDecal.Text = GetStrData(TPURCHTABLE, "FromDecal").ToString.Trim()
            TxtToDecal.Text = GetStrData(TPURCHTABLE, "ToDecal").ToString.Trim()
            C1NDecNum.Text = CStr(GetInt64Data(TPURCHTABLE, "DecNum"))
            If TPURCHTABLE.Get("PurchDate").IsNull() = False Then
                C1DPurchDate.Value = TPURCHTABLE.Get("PurchDate").Value
            Else
                C1DPurchDate.ValueIsDbNull = True
            End If
            ' Disabling the order number stops an edit from renaming the key. The disabled box
            ' cannot take focus, so its duplicate check never fires against the order's own row.
            TxtOrderNum.Enabled = False
            TxtFromDecal.Focus()
        End If
        ' VIEW disables every input, hides Save, and turns Cancel into an Exit button moved
        ' towards the middle of the form.
        If cMode = "VIEW" Then
            TxtOrderNum.Enabled = False
            TxtFromDecal.Enabled = False
            TxtToDecal.Enabled = False
            C1DPurchDate.Enabled = False
            C1NDecNum.Enabled = False
            BtnSave.Visible = False
            BtnCancel.Text = "E&xit"
            BtnCancel.Left = CInt(Me.Width / 2 - 47)
            ToolTip.SetToolTip(BtnCancel, "Close and Exit Decal Purchase Information Screen")
            Me.Text = "Decal Purchase"
        End If
    End Sub
    ''' <summary>
    ''' Clears the per-order state and closes the shared DECPURCH handle opened in Load.
    ''' </summary>
    Private Sub EditOrder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cOrderNum = Nothing
        lNewOrder = False
        lAddErr = False
        cMode = Nothing
        TPURCHTABLE.Close()
        TPURCHTABLE.Dispose()
        GC.Collect()
    End Sub
    
    ''' <summary>
    ''' Enter moves to the next control like Tab. The form only sees keys typed in child controls
    ''' when its KeyPreview is enabled.
    ''' </summary>
    Private Sub EditOrder_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' DECPURCH must be open before LoadDecalRec, which searches it. Upper casing on the text boxes
    ''' makes typed decal prefixes and order numbers capitals.
    ''' </summary>
    Private Sub EditOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Open Files
        TPURCHTABLE = OpenOneFile("DECPURCH")

        ToolTip.SetToolTip(TxtOrderNum, "Enter Unique Decal Purchase Order Number")
        ToolTip.SetToolTip(TxtFromDecal, "Enter From Decal Number Purchased. Format XX99999999")
        ToolTip.SetToolTip(TxtToDecal, "Enter TO Decal Number Purchased. Format XX99999999")
        ToolTip.SetToolTip(C1DPurchDate, "Enter Decal Purchase Date")
        ToolTip.SetToolTip(C1NDecNum, "Enter Number of Decals Purchased")
        ToolTip.SetToolTip(BtnSave, "Save Decal Purchase Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Decal Purchase Screen")
        TxtOrderNum.CharacterCasing = CharacterCasing.Upper
        TxtFromDecal.CharacterCasing = CharacterCasing.Upper
        TxtToDecal.CharacterCasing = CharacterCasing.Upper
        LoadDecalRec()
    End Sub
    
    ''' <summary>
    ''' Setting DialogResult closes the modal form; an empty iRetVal tells the caller nothing was
    ''' saved.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        iRetVal = ""
        DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        ' Checks run in a fixed order: the order-number flag, then the decal range. Nothing is
        ' written unless both pass.
        If lAddErr Then
            MsgBox("Error in Decal Order Number or Decal Numbers.", MsgBoxStyle.Critical, "Add Decal Purchase Order Record")
            Exit Sub
        End If
        ' Validate Decal Numbers
        If ValDecalNum() = False Then
            Exit Sub
        End If
        If lNewOrder Then
            TPURCHTABLE.Insert()
        Else
            cOrderNum = cOrderNum.ToString.Trim.ToUpper()
            If cOrderNum.ToString().Length < 20 Then
                cOrderNum = FillInSpace(cOrderNum.ToString, 20)
            End If
            ' For an existing order the row is found again and locked before writing; if it cannot
            ' be found or locked, the save is abandoned with no changes made.
            If TPURCHTABLE.Find("ORDERNUM:" & PrepareStr(cOrderNum.ToString()), "DECPURCH_ORDERNUM", False, False) = False Then
                MsgBox("Decal Purchase Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Decal Purchase Record")
                Exit Sub
            Else
                If LockRecord(TPURCHTABLE, "Decal Purchase record") = False Then
                    MsgBox("Decal Purchase Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Decal Purchase Record")
                    Exit Sub
                End If
            End If
        End If
        TPURCHTABLE.PutString("OrderNum", TxtOrderNum.Text.ToString().Trim().ToUpper())
        TPURCHTABLE.PutString("FromDecal", TxtFromDecal.Text.ToString().Trim())
        TPURCHTABLE.PutString("ToDecal", TxtToDecal.Text.ToString().Trim())
        ' Implicit conversion of the numeric control's Value under Option Strict Off.
        TPURCHTABLE.PutInt64("DecNum", C1NDecNum.Value)
        If C1DPurchDate.ValueIsDbNull = False Then
            TPURCHTABLE.PutDateTime("PurchDate", C1DPurchDate.Value)
        Else
            TPURCHTABLE.PutNull("PurchDate")
        End If
        TPURCHTABLE.PutString("UserId", iUserId.ToString.Trim)
        ' Each save stamps the user and the current date and time.
        TPURCHTABLE.PutDateTime("ChgDate", Now)
        TPURCHTABLE.Post()
        TPURCHTABLE.Unlock(TPURCHTABLE.CurrentRow.RowId)
        ' Add Decal Numbers to Decal Inventory
        CreateDecalRecords()
        iRetVal = TxtOrderNum.Text.ToString
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Runs when the order-number box loses focus. The key is padded to 20 characters to match
    ''' DECPURCH_ORDERNUM, and lAddErr is cleared first so a corrected entry clears an earlier
    ''' error.
    ''' </summary>
    Private Sub TxtOrderNum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtOrderNum.Validating
        Dim cOrdNum As String

        cOrdNum = TxtOrderNum.Text.ToString.Trim.ToUpper()
        lAddErr = False

        'Make sure it is not a duplicate Decal Order Number when adding a new one
        If cOrdNum.ToString().Length > 0 Then
            If cOrdNum.ToString.Length < 20 Then
                cOrdNum = FillInSpace(cOrdNum.ToString(), 20)
            End If

            'Check for Duplicate Decal Purchase Order
            If TPURCHTABLE.Find("ORDERNUM:" & PrepareStr(cOrdNum.ToString()), "DECPURCH_ORDERNUM", False, False) Then
                lAddErr = True
                MsgBox("Decal Purchase Order Number Already on File. Please Enter a Unique Decal Purchase Order Number!", MsgBoxStyle.Critical, "Decal Purchase Order Number Validation")
                TxtOrderNum.Clear()
                ' Cancelling keeps focus in the cleared box until a unique number is entered.
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' A blank entry sets the flag without cancelling, so focus may leave, but Save will
            ' refuse.
            MsgBox("Blank Decal Purchase Order Number. Please Enter a Unique Decal Purchase Order Number!", MsgBoxStyle.Critical, "Decal Purchase Order Number Validation")
            lAddErr = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' cOrd and cM must not be Nothing, because calling ToString on them would throw a
    ''' NullReferenceException. Mode is uppercased so "view" and "VIEW" behave alike.
    ''' </summary>
    Public Sub New(ByVal cOrd As String, ByVal lNew As Boolean, ByVal cM As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cOrderNum = cOrd.ToString()
        lNewOrder = lNew
        cMode = cM.ToString.Trim.ToUpper()
    End Sub
End Class
