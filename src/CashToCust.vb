' Turns a one-time (cash) customer, identified by the company id passed to the constructor, into a
' regular on-account customer under a new code the user types. As the code field is left, the code
' is checked so that it is neither blank nor already used. Save asks for confirmation, then opens
' the CASHCUST table and finds the one-time row by that id. It copies the row's contact details
' into a new customer row and deletes the one-time row. It then opens the new customer in an edit
' dialog before closing with OK.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class CashToCust
    ''' <summary>
    ''' Key of the one-time customer row looked up on save; reset to zero when the form closes.
    ''' </summary>
    Dim nCompId As Long

    Public Sub New(nCID As Long)
        MyBase.New()
        InitializeComponent()
        nCompId = nCID
    End Sub
    Private Sub CashToCust_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nCompId = 0
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter acts like Tab, moving focus to the next control; suppressing the key press stops the
    ''' focused control from also handling Enter.
    ''' </summary>
    Private Sub CashToCust_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub CashToCust_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtCust_Id, "Enter Unique Customer Code. Code for one-time customer " + _
                    "transfer to On-Account Customer.")
        ToolTip.SetToolTip(BtnSave, "Complete One-Time Customer transfer to On-Account Customer")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit One-Time Customer Transfer to On-Account Customer Screen")

        TxtCust_Id.Text = ""
        ' Upper casing keeps typed codes in the same form that save and validation produce with
        ' ToUpper.
        TxtCust_Id.CharacterCasing = CharacterCasing.Upper
    End Sub
    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        ' Setting DialogResult closes the modal form, and No tells the caller that nothing was
        ' transferred.
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        Dim sCustId As String = TxtCust_Id.Text.ToString.Trim.ToUpper
        If sCustId.ToString.Length > 0 Then
            If VB.MsgBox("Once transfer is complete One-Time customer record will be removed. Transfer One Time Customer to On-Account Customer?", _
                    MsgBoxStyle.YesNo, "Transfer One-Time Customer to On-Account Customer") = MsgBoxResult.Yes Then


                Dim myFile As VistaDB.DDA.IVistaDBTable
                myFile = DBFOpen.OpenOneFile("CASHCUST")

                ' The search key is "COMPID:" joined with the id, on the CASHCUST_COMPID index.
                ' When no row matches, the insert, delete and edit steps are skipped, but the
                ' table is still closed below.
                If myFile.Find("COMPID:" & nCompId, "CASHCUST_COMPID", False, False) Then
                    '-- add customer to customer table 
                    With SysVar.TCustomerTable
                        ' Name, address, phone and tax fields are copied from the one-time row and
                        ' trimmed, with postal code, province and PST number also uppercased.
                        ' Money fields start at zero, fleet flags are false, the price level is
                        ' "PRICE 1", and the record is stamped with the current user and time.
                        .Insert()
                        .PutDouble("Deposit", 0)
                        .PutString("Cust_Id", sCustId.ToString.Trim.ToUpper)
                        .PutString("Company", DBFOpen.GetStrData(myFile, "Company").ToString.Trim)
                        .PutString("Comp2", DBFOpen.GetStrData(myFile, "Comp2").ToString.Trim)
                        .PutString("Addr1", DBFOpen.GetStrData(myFile, "Addr1").ToString.Trim)
                        .PutString("Addr2", DBFOpen.GetStrData(myFile, "Addr2").ToString.Trim)
                        .PutString("City", DBFOpen.GetStrData(myFile, "City").ToString.Trim)
                        .PutString("PostalCode", DBFOpen.GetStrData(myFile, "PostalCode").ToString.Trim.ToUpper)
                        .PutString("Province", DBFOpen.GetStrData(myFile, "Province").ToString.Trim.ToUpper)
                        .PutString("Phone", DBFOpen.GetStrData(myFile, "Phone").ToString.Trim)
                        .PutString("Fax", DBFOpen.GetStrData(myFile, "Fax").ToString.Trim)
                        .PutString("CellNo", DBFOpen.GetStrData(myFile, "CellNo").ToString.Trim)
                        .PutString("Contact", DBFOpen.GetStrData(myFile, "Contact").ToString.Trim)
                        .PutString("Country", DBFOpen.GetStrData(myFile, "Country").ToString.Trim)
                        .PutString("PSTNo", DBFOpen.GetStrData(myFile, "PstNo").ToString.Trim.ToUpper)
                        .PutBoolean("ChgPST", DBFOpen.GetBooleanData(myFile, "ChgPst"))
                        .PutBoolean("Active", True)
                        .PutDouble("FleetLabRate", 0)
                        .PutDouble("Balance", 0)
                        .PutDouble("CrLimit", 0)
                        .PutBoolean("FleetCust", False)
                        .PutBoolean("FleetPst", False)
                        .PutBoolean("FleetGst", False)
                        .PutString("SetPrice", "PRICE 1")
                        .PutString("CellProvider", "")
                        .PutDouble("DueDays", SysFunc.ReturnDueDays())

                        .PutNull("DlExp")
                        .PutNull("BDate")
                        .PutNull("Ins_Expiry")
                        .PutString("Ins_Policy", "")
                        .PutString("UserId", SysVar.iUserId.ToString.Trim)
                        .PutDateTime("ChgDate", Now())
                        .Post()
                        ' The new row is unlocked by its row id only after Post has written it.
                        .Unlock(.CurrentRow.RowId)
                    End With

                    'update cash customer table
                    If DBFOpen.LockRecord(myFile, "One-Time Customer") = True Then
                        ' The one-time row is removed only if the lock succeeds. If it fails, the
                        ' new customer row stays and the one-time row is kept as well.
                        myFile.Delete()
                        myFile.Post()
                        myFile.Unlock(myFile.CurrentRow.RowId)
                    End If
                    '-- open customer table to view/add info
                    Dim frm As CustEdit
                    ' Opens the customer just created in edit mode, looked up by the entered code.
                    ' The dialog is disposed explicitly because ShowDialog does not dispose it.
                    frm = New CustEdit(sCustId.ToString, False, "EDIT")

                    frm.ShowDialog(Me)
                    frm.Dispose()
                End If
                myFile.Close()
                myFile.Dispose()
                ' OK is returned whenever the user confirmed the transfer, whether or not a row
                ' was found.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            VB.MsgBox("Blank Customer Code. Please Enter a Unique Customer Code!", MsgBoxStyle.Critical, "Customer Code Validation")
        End If
    End Sub
    Private Sub TxtCust_Id_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Id.Validating
        Dim sCustId As String
        sCustId = TxtCust_Id.Text.ToString.Trim.ToUpper
        If sCustId.ToString.Length > 0 Then
            ' The code is padded with spaces to 20 characters before the CUSTOMER lookup. A match
            ' shows a message and clears the field. Because e.Cancel is never set, focus can still
            ' leave the field in either error case.
            sCustId = SysFunc.FillInSpace(sCustId.ToString, 20)
            If DBFOpen.CheckIfRecordExists("CUSTOMER", "CUST_ID", "", "", sCustId.ToString, "", "") = True Then
                VB.MsgBox("Customer Code Already on File. Please Enter a Unique Customer Code!", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Id.Clear()
                Exit Sub
            End If
        Else
            VB.MsgBox("Blank Customer Code. Please Enter a Unique Customer Code!", MsgBoxStyle.Critical, "Customer Code Validation")
            Exit Sub
        End If
    End Sub

End Class
