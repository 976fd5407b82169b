' Adds a new inventory part record or edits an existing one, together with an optional stored
' picture, using two VistaDB tables that are opened when the form loads and closed when it closes.
' The constructor chooses the part code and the mode; Load opens the tables and calls LoadPartRec,
' which either clears the controls or fills them from the found row. Validating handlers check the
' part code, category and vendor, and derive selling prices from cost using markup rates. Save
' writes the row, then calls LoadPartPicFile to sync the picture, and in add mode can loop back to
' a blank form. State passes between the methods through the private fields and through shared
' globals such as iStrData, iRetVal and iPartCatCode; Option Compare Text makes string = and <>
' comparisons case-insensitive.
Option Compare Text
Imports System.IO
Imports VistaDB.DDA
Public Class PartEdit

    ''' <summary>
    ''' Part code handed in by the caller; in edit mode it is the key that LoadPartRec and
    ''' BtnSave_Click use to find the row, because TxtPartNo is disabled then and cannot change.
    ''' </summary>
    Private cPartNo As String
    ''' <summary>
    ''' True puts the form in add mode (blank form, Insert on save); False puts it in edit mode
    ''' (load, then Find and lock on save).
    ''' </summary>
    Private lNewPartNo As Boolean              'New part no.
    ''' <summary>
    ''' Set only by TxtPartNo_Validating when the code is blank or already on file, and checked
    ''' first by BtnSave_Click, which refuses to save while it is True.
    ''' </summary>
    Private lAddErr As Boolean
    ''' <summary>
    ''' An empty value means no picture, so on save LoadPartPicFile deletes any existing picture row
    ''' instead of writing one.
    ''' </summary>
    Private cPicPath As String                     'passed to l/look and add to part if adding new part
    ''' <summary>
    ''' Becomes True after the first successful save, so Cancel then returns OK rather than No even
    ''' in the add-another loop.
    ''' </summary>
    Private lSecond As Boolean
    ''' <summary>
    ''' Opened in PartEdit_Load before LoadPartRec runs, because every lookup and save in this form
    ''' goes through it; closed in PartEdit_FormClosing.
    ''' </summary>
    Private TINVENTORYTable As IVistaDBTable 'autoparts info
    Private TPICTable As IVistaDBTable 'picture info

    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' cCode must not be Nothing, since calling ToString on it would throw; lNew picks add or edit
    ''' mode for LoadPartRec and BtnSave_Click.
    ''' </summary>
    Friend Sub New(ByVal cCode As String, ByVal lNew As Boolean)
        Me.New()
        cPartNo = cCode.ToString
        lNewPartNo = lNew
    End Sub
    ''' <summary>
    ''' Opens the vendor lookup seeded with the current box text; on OK the box takes whatever
    ''' iStrData holds after the dialog closes.
    ''' </summary>
    Private Sub LookVendor()
        ' Resetting the shared global first keeps a value left by an earlier lookup from being
        ' read back by mistake.
        iStrData = " "
        Dim VendorLook = New LookVend(Me.TxtVendor.Text.ToString)
        If VendorLook.ShowDialog() = DialogResult.OK Then
            Me.TxtVendor.Text = iStrData.ToString
        End If
        ' The form is disposed whatever the result, because a form shown with ShowDialog is not
        ' disposed when it closes.
        VendorLook.Dispose()
    End Sub
    ''' <summary>
    ''' Same pattern as LookVendor, for the parts category box: iStrData is reset, the dialog is
    ''' shown, and the value is taken only on OK.
    ''' </summary>
    Private Sub LookPartCat()
        iStrData = " "
        Dim CatLook = New LookPCat(Me.TxtCatCode.Text.ToString)
        If CatLook.ShowDialog() = DialogResult.OK Then
            Me.TxtCatCode.Text = iStrData.ToString
        End If
        CatLook.Dispose()
    End Sub
    ''' <summary>
    ''' Called once from Load and again from BtnSave_Click when the user chooses to add another
    ''' part, so every piece of per-part state is reset at the top, including the picture path.
    ''' </summary>
    Private Sub LoadPartRec()
        lAddErr = False
        LblCatCode.ResetText()
        LblVendor.ResetText()
        ' Clearing the path and the picture stops the next part in an add-another loop from
        ' inheriting the previous part's image.
        cPicPath = ""
        Me.PBLogo.Image = Nothing
        ' In add mode every input is reset to its default: active and reorder are checked, core
        ' part and tax override are unchecked, and all amounts are zero.
        If lNewPartNo Then
            Me.TxtPartNo.Clear()
            Me.TxtDesc.Clear()
            Me.ChkActive.Checked = True
            Me.C1NPrice.Value = 0
            Me.TxtBarCode.Clear()
            Me.TxtFactPartNo.Clear()
            Me.TxtCatCode.Clear()
            Me.TxtMake.Clear()
            Me.TxtSize.Clear()
            Me.TxtLocation.Clear()
            Me.TxtVendor.Clear()
            ' Index 0 assumes the unit list has at least one item; setting SelectedIndex out of
            ' range on an empty list would throw.
            Me.CmbUnit.SelectedIndex = 0
            Me.C1NQty.Value = 0
            Me.C1NPrice.Value = 0
            Me.C1NFleetPrice.Value = 0
            Me.C1NPrice2.Value = 0
            Me.C1NPrice3.Value = 0
            Me.C1NCost.Value = 0
            Me.C1NQtyIn.Value = 0
            Me.C1NQtyOut.Value = 0
            Me.C1NReOrdQty.Value = 0
            Me.ChkReOrder.Checked = True
            Me.ChkCorePart.Checked = False
            Me.C1NCoreQty.Value = 0
            Me.C1NCorePrice.Value = 0
            Me.C1NCoreQtyIn.Value = 0
            Me.C1NCoreQtyOut.Value = 0
            Me.C1NLevy.Value = 0
            Me.ChkOverRideTax.Checked = False
            'pst
            If iPstText.ToString.Trim.Length > 0 Then
                Me.ChkChgPst.Visible = True
                Me.ChkChgPst.Text = "Charge " + iPstText.ToString
            Else
                Me.ChkChgPst.Visible = False
            End If
            'gst
            If iGstText.ToString.Trim.Length > 0 Then
                Me.ChkChgGst.Visible = True
                ' Visibility is decided by iGstText, but the caption comes from GetTaxText for the
                ' GST code and today's date.
                Me.ChkChgGst.Text = "Charge " + GetTaxText("GST", Now.Date).ToString.Trim
            Else
                Me.ChkChgGst.Visible = False
            End If
            'othertax1
            If iOtherTax1Text.ToString.Trim.Length > 0 Then
                Me.ChkChgOtherTax1.Visible = True
                Me.ChkChgOtherTax1.Text = "Charge " + iOtherTax1Text.ToString
            Else
                Me.ChkChgOtherTax1.Visible = False
            End If
            If iOtherTax2Text.ToString.Trim.Length > 0 Then
                Me.ChkChgOtherTax2.Visible = True
                Me.ChkChgOtherTax2.Text = "Charge " + iOtherTax2Text.ToString
            Else
                Me.ChkChgOtherTax2.Visible = False
            End If
            If iOtherTax3Text.ToString.Trim.Length > 0 Then
                Me.ChkChgOtherTax3.Visible = True
                Me.ChkChgOtherTax3.Text = "Charge " + iOtherTax3Text.ToString
            Else
                Me.ChkChgOtherTax3.Visible = False
            End If
            If iOtherTax4Text.ToString.Trim.Length > 0 Then
                Me.ChkChgOtherTax4.Visible = True
                Me.ChkChgOtherTax4.Text = "Charge " + iOtherTax4Text.ToString
            Else
                Me.ChkChgOtherTax4.Visible = False
            End If
            Me.TxtPartNo.Focus()
        Else
            ' The code is trimmed, upper-cased and passed to FillInSpace with width 20 before the
            ' Find; every part lookup in this form normalizes its key the same way so that stored
            ' and searched keys match.
            cPartNo = cPartNo.ToString.Trim.ToUpper
            cPartNo = FillInSpace(cPartNo.ToString, 20)
            ' If the part is not found, nothing below runs and the controls keep whatever they
            ' held before.
            If TINVENTORYTable.Find("PARTNO:" + PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) Then
                Me.TxtPartNo.Text = GetStrData(Me.TINVENTORYTable, "PartNo").ToString.Trim
                Me.TxtDesc.Text = GetStrData(Me.TINVENTORYTable, "Descript").ToString.Trim
                Me.TxtMake.Text = GetStrData(Me.TINVENTORYTable, "Make").ToString.Trim
                Me.TxtSize.Text = GetStrData(Me.TINVENTORYTable, "Size").ToString.Trim
                Me.TxtFactPartNo.Text = GetStrData(Me.TINVENTORYTable, "FactPartNo").ToString.Trim
                Me.TxtCatCode.Text = GetStrData(Me.TINVENTORYTable, "CatCode").ToString.Trim
                Me.TxtBarCode.Text = GetStrData(Me.TINVENTORYTable, "BarCode").ToString.Trim
                Me.TxtLocation.Text = GetStrData(Me.TINVENTORYTable, "Location").ToString.Trim
                Me.TxtVendor.Text = GetStrData(Me.TINVENTORYTable, "Vendor").ToString.Trim
                Me.C1NPrice.Value = GetDoubleData(Me.TINVENTORYTable, "Price")
                Me.C1NPrice2.Value = GetDoubleData(Me.TINVENTORYTable, "Price2")
                Me.C1NPrice3.Value = GetDoubleData(Me.TINVENTORYTable, "Price3")
                Me.C1NFleetPrice.Value = GetDoubleData(Me.TINVENTORYTable, "FleetPrice")
                Me.ChkChgPst.Checked = GetBooleanData(Me.TINVENTORYTable, "ChgPst")
                Me.ChkChgGst.Checked = GetBooleanData(Me.TINVENTORYTable, "ChgGst")
                Me.ChkOverRideTax.Checked = GetBooleanData(Me.TINVENTORYTable, "OverRideTax")
                Me.ChkChgOtherTax1.Checked = GetBooleanData(Me.TINVENTORYTable, "ChgOtherTax1")
                Me.ChkChgOtherTax2.Checked = GetBooleanData(Me.TINVENTORYTable, "ChgOtherTax2")
                Me.ChkChgOtherTax3.Checked = GetBooleanData(Me.TINVENTORYTable, "ChgOtherTax3")
                Me.ChkChgOtherTax4.Checked = GetBooleanData(Me.TINVENTORYTable, "ChgOtherTax4")
                Me.ChkCorePart.Checked = GetBooleanData(Me.TINVENTORYTable, "CorePart")
                Me.C1NCoreQty.Value = GetInt64Data(Me.TINVENTORYTable, "CoreQty")
                Me.C1NCoreQtyOut.Value = GetInt64Data(Me.TINVENTORYTable, "CoreQtyOut")
                Me.C1NCoreQtyIn.Value = GetInt64Data(Me.TINVENTORYTable, "CoreQtyIn")
                Me.C1NCorePrice.Value = GetDoubleData(Me.TINVENTORYTable, "CorePrice")
                Me.C1NLevy.Value = GetDoubleData(Me.TINVENTORYTable, "Levy")
                Me.ChkActive.Checked = GetBooleanData(Me.TINVENTORYTable, "ACTIVE")
                'pst
                If iPstText.ToString.Trim.Length > 0 Then
                    Me.ChkChgPst.Visible = True
                    Me.ChkChgPst.Text = "Charge " + iPstText.ToString
                Else
                    Me.ChkChgPst.Visible = False
                End If
                'gst
                If iGstText.ToString.Trim.Length > 0 Then
                    Me.ChkChgGst.Visible = True
                    Me.ChkChgGst.Text = "Charge " + GetTaxText("GST", Now.Date).ToString.Trim
                Else
                    Me.ChkChgGst.Visible = False
                End If
                'othertax1
                If iOtherTax1Text.ToString.Trim.Length > 0 Then
                    Me.ChkChgOtherTax1.Visible = True
                    Me.ChkChgOtherTax1.Text = "Charge " + iOtherTax1Text.ToString
                Else
                    Me.ChkChgOtherTax1.Visible = False
                End If
                If iOtherTax2Text.ToString.Trim.Length > 0 Then
                    Me.ChkChgOtherTax2.Visible = True
                    Me.ChkChgOtherTax2.Text = "Charge " + iOtherTax2Text.ToString
                Else
                    Me.ChkChgOtherTax2.Visible = False
                End If
                If iOtherTax3Text.ToString.Trim.Length > 0 Then
                    Me.ChkChgOtherTax3.Visible = True
                    Me.ChkChgOtherTax3.Text = "Charge " + iOtherTax3Text.ToString
                Else
                    Me.ChkChgOtherTax3.Visible = False
                End If
                If iOtherTax4Text.ToString.Trim.Length > 0 Then
                    Me.ChkChgOtherTax4.Visible = True
                    Me.ChkChgOtherTax4.Text = "Charge " + iOtherTax4Text.ToString
                Else
                    Me.ChkChgOtherTax4.Visible = False
                End If
                Me.ChkReOrder.Checked = GetBooleanData(Me.TINVENTORYTable, "Reorder")
                Me.C1NQty.Value = GetInt64Data(Me.TINVENTORYTable, "Qty")
                Me.C1NQtyIn.Value = GetInt64Data(Me.TINVENTORYTable, "QtyIn")
                Me.C1NQtyOut.Value = GetInt64Data(Me.TINVENTORYTable, "QtyOut")
                Me.C1NReOrdQty.Value = GetInt64Data(Me.TINVENTORYTable, "ReOrdQty")
                Me.C1NCost.Value = GetDoubleData(Me.TINVENTORYTable, "Cost")
                ' FindStringExact returns -1 when the stored unit is not in the list, and
                ' SelectedIndex -1 leaves the combo with no selection.
                Me.CmbUnit.SelectedIndex = Me.CmbUnit.FindStringExact(GetStrData(Me.TINVENTORYTable, "Unit").ToString.Trim, 0)
                'lock keys
                Me.TxtPartNo.Enabled = False
                Me.C1NQty.Enabled = False
                ' Core quantity stays editable only while no core stock has been recorded; for
                ' example CoreQty 0, CoreQtyOut 0 and CoreQtyIn 0 leave it enabled.
                If GetInt64Data(Me.TINVENTORYTable, "CoreQty") = 0 And GetInt64Data(Me.TINVENTORYTable, "CoreQtyOut") = 0 And GetInt64Data(Me.TINVENTORYTable, "CoreQtyIn") = 0 Then
                    Me.C1NCoreQty.Enabled = True
                Else
                    Me.C1NCoreQty.Enabled = False
                End If
                'read parts category desc if code <> blank
                Dim cNewNo As String = GetStrData(Me.TINVENTORYTable, "CatCode").ToString.Trim
                cNewNo = FillInSpace(cNewNo.ToString, 20)
                Me.LblCatCode.Text = ReturnNameOrDecription("PARTCAT", "CATCODE", cNewNo.ToString, "CATDESC", "").ToString.Trim
                cNewNo = GetStrData(Me.TINVENTORYTable, "Vendor").ToString.Trim
                cNewNo = FillInSpace(cNewNo.ToString, 20)
                Me.LblVendor.Text = ReturnNameOrDecription("VENDOR", "VENDOR", cNewNo.ToString, "NAME", "").ToString.Trim
                ' The user id and the change date, when present, are appended to the label's
                ' existing text.
                If GetStrData(Me.TINVENTORYTable, "UserId").ToString.Trim.Length > 0 Then
                    Me.LblChg.Text = Me.LblChg.Text.ToString.Trim + "  " + GetStrData(Me.TINVENTORYTable, "UserId").ToString.Trim
                End If
                If Not Me.TINVENTORYTable.Get("ChgDate").IsNull Then
                    ' Produces text such as "Mar 05,2024 02:07:09 PM", with a 12-hour clock and an
                    ' AM/PM marker.
                    Me.LblChg.Text = Me.LblChg.Text.ToString.Trim + "  " + Format(Me.TINVENTORYTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If
                'load picture
                'First load part descript
                'Then load picture file
                If Me.TPICTable.Find("PARTNO:" + PrepareStr(cPartNo.ToString), "PARTPIC_PARTNO", False, False) Then
                    If Me.TPICTable.Get("Photo").IsNull() = False Then
                        ' A fixed file name in the user data folder is reused for every part, so
                        ' any copy left from an earlier load is removed before the blob is written
                        ' out.
                        If File.Exists(ReturnUserDataPath.ToString & "PART.Bmp") Then
                            'picture is there delete it
                            File.Delete(ReturnUserDataPath.ToString & "PART.Bmp")
                        End If
                        'copy from db to local pic file
                        TPICTable.GetToFile("Photo", ReturnUserDataPath.ToString & "PART.BMP")
                        'now load image from local picfile
                        Dim FL As System.IO.FileStream
                        ' The file is opened read-only, and the image is copied into a new Bitmap
                        ' so that the stream can be closed; an Image built directly from a stream
                        ' needs that stream to stay open for as long as the image is used.
                        FL = New System.IO.FileStream(ReturnUserDataPath.ToString & "PART.Bmp", System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        Using Img As Image = Image.FromStream(FL)
                            Me.PBLogo.Image = New Bitmap(Img)
                        End Using
                        FL.Close()
                        FL.Dispose()
                        ' Pointing cPicPath at the extracted file means an unchanged picture is
                        ' written back from this file on save rather than being deleted.
                        cPicPath = ReturnUserDataPath.ToString & "PART.Bmp"
                    End If
                End If
                Me.TxtDesc.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the mode fields and releases both tables; this runs whether the form is closed by
    ''' Save, by Cancel or by the window's close box.
    ''' </summary>
    Private Sub PartEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        lAddErr = False
        cPartNo = Nothing
        lNewPartNo = False
        lSecond = False
        'close table
        Me.TINVENTORYTable.Close()
        Me.TINVENTORYTable.Dispose()
        Me.TPICTable.Close()
        Me.TPICTable.Dispose()
        ' Forces a garbage collection once the tables are disposed.
        GC.Collect()
    End Sub

    Private Sub PartEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab (move to the next control) everywhere except when the license
        ' code is one of the three listed values and focus is in the description box, in which
        ' case Enter reaches TxtDesc unchanged.
        If Not (iLicCode.ToString.Trim = "LICENSE_CODE_1" Or iLicCode.ToString.Trim = "LICENSE_CODE_2" Or
            iLicCode.ToString.Trim = "LICENSE_CODE_3") OrElse Me.ActiveControl.Name.ToString.ToUpper <> "TXTDESC" Then
            If e.KeyCode = Keys.Enter Then
                SendKeys.Send("{Tab}")
                ' Suppressing the key stops the Enter from also reaching the focused control or
                ' triggering a default button.
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tables must be opened before LoadPartRec and the Validating handlers run, since all of
    ''' them search these tables.
    ''' </summary>
    Private Sub PartEdit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'Open tables
        TINVENTORYTable = OpenOneFile("PARTS")
        TPICTable = OpenOneFile("PARTPIC")

        'tools tips
        Me.ToolTip.SetToolTip(Me.TxtPartNo, "Enter a Unique Part Code")
        Me.ToolTip.SetToolTip(Me.TxtDesc, "Enter Part Code description")
        Me.ToolTip.SetToolTip(Me.C1NPrice, "Enter First Selling Price per unit")
        Me.ToolTip.SetToolTip(Me.C1NCorePrice, "Enter Core Price per unit")
        Me.ToolTip.SetToolTip(Me.ChkCorePart, "Check - if Part Core is to be returned and counted for")
        Me.ToolTip.SetToolTip(Me.C1NFleetPrice, "Enter Selling Price per unit for Fleet Customers")
        Me.ToolTip.SetToolTip(Me.C1NPrice2, "Enter Second Selling Price per unit")
        Me.ToolTip.SetToolTip(Me.C1NPrice3, "Enter Third Selling Price per unit")
        Me.ToolTip.SetToolTip(Me.C1NCost, "Enter Your Cost per unit")
        Me.ToolTip.SetToolTip(Me.C1NReOrdQty, "For Reporting purpose.  Enter Quantity to reach before showing up on Reorder List")
        Me.ToolTip.SetToolTip(Me.TxtCatCode, "Enter Parts Category Code. Press F5 or Double Click to search / browse Parts Category List.")
        Me.ToolTip.SetToolTip(Me.C1NLevy, "Environment Handling Fee or ECO Levy to Charge out to Customer for each unit")
        Me.ToolTip.SetToolTip(Me.C1NQty, "Enter Quantity in stock")
        Me.ToolTip.SetToolTip(Me.C1NCoreQty, "Enter Core Quantity in stock")
        Me.ToolTip.SetToolTip(Me.TxtSize, "Enter Size - if applicable")
        Me.ToolTip.SetToolTip(Me.ChkActive, "Enter Size - if applicable")
        Me.ToolTip.SetToolTip(Me.TxtLocation, "Enter physical location in stock")
        Me.ToolTip.SetToolTip(Me.TxtMake, "Enter Make / Model of the Part")
        Me.ToolTip.SetToolTip(Me.TxtBarCode, "Enter Barcode number on the part")
        Me.ToolTip.SetToolTip(Me.ChkReOrder, "Check if this part is to appear on Part Re-Order List")
        Me.ToolTip.SetToolTip(Me.TxtFactPartNo, "Enter Manufacturer Part Code/Number")
        Me.ToolTip.SetToolTip(Me.CmbUnit, "Enter how each unit is priced and sold")
        Me.ToolTip.SetToolTip(Me.ChkChgPst, "Check If " + iPstText.ToString + " is to be applied")
        Me.ToolTip.SetToolTip(Me.ChkChgGst, "Check If " + GetTaxText("GST", Now.Date).ToString.Trim + " is to be applied")
        Me.ToolTip.SetToolTip(Me.ChkOverRideTax, "Check to over-ride customer sales tax exemption. Apply all taxes - Customer exemption do not apply")
        Me.ToolTip.SetToolTip(Me.ChkChgOtherTax1, "Check If " + iOtherTax1Text.ToString + " is to be applied")
        Me.ToolTip.SetToolTip(Me.ChkChgOtherTax2, "Check If " + iOtherTax2Text.ToString + " is to be applied")
        Me.ToolTip.SetToolTip(Me.ChkChgOtherTax3, "Check If " + iOtherTax3Text.ToString + " is to be applied")
        Me.ToolTip.SetToolTip(Me.ChkChgOtherTax4, "Check If " + iOtherTax4Text.ToString + " is to be applied")
        Me.ToolTip.SetToolTip(Me.BtnUpLoad, "Upload image of the part from a file on your hard drive")
        Me.ToolTip.SetToolTip(Me.TxtVendor, "Enter Vendor (Part Supplier) this part received (purchased) from. Press F5 or Double CLick to Browse")
        Me.ToolTip.SetToolTip(Me.BtnRemove, "Remove Part Image")
        'buttons
        Me.ToolTip.SetToolTip(Me.BtnSave, "Save Part Code Record and Exit")
        Me.ToolTip.SetToolTip(Me.BtnCancel, "Close and Exit Part Code Edit Screen")
        lSecond = False
        ' Forcing upper case on the code boxes matches the keys, which are upper-cased before
        ' every lookup and save.
        Me.TxtPartNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtFactPartNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtCatCode.CharacterCasing = CharacterCasing.Upper
        Me.TxtVendor.CharacterCasing = CharacterCasing.Upper
        '
        LoadPartRec()

        C1SpellCheck.SetActiveSpellChecking(TxtDesc, True)
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the modal form; No with an empty iRetVal means nothing was
    ''' saved, while OK after an earlier save tells the caller at least one record was written.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As System.EventArgs) Handles BtnCancel.Click
        If lSecond = False Then
            iRetVal = ""
            Me.DialogResult = DialogResult.No
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Saving writes the part row, releases its lock, syncs the picture, and then either closes
    ''' with OK or, in add mode, can reset the form for another part.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As System.EventArgs) Handles BtnSave.Click
        ' Blocks a save after TxtPartNo_Validating found a blank or duplicate code.
        If lAddErr = True Then
            MsgBox("Error in Part Code Entered.  Please Re-Enter Part Code", vbCritical + vbOKOnly, "Add Part Code Record")
            Return
        End If
        If lNewPartNo = True Then
            If iLicense = False Then
                ' Without a license the insert is refused once the table holds more than 20 rows:
                ' at 20 rows one more insert is allowed, and at 21 the message is shown and the
                ' registration web page is opened.
                If Me.TINVENTORYTable.RowCount > 20 Then
                    MsgBox("Truck Repair Shop Invoicing System Maximum Parts reached.  DEMO SYSTEM.  Please Register system with Contoso Inc.", vbCritical + vbOKOnly, "License Required")
                    System.Diagnostics.Process.Start("http://www.contoso.example")
                    Return
                End If
            End If
            ' On insert the initial and current quantities both take the entered values, and the
            ' entry date is stored without a time, unlike ChgDate below.
            Me.TINVENTORYTable.Insert()
            Me.TINVENTORYTable.PutInt64("InitQty", Me.C1NQty.Value)
            Me.TINVENTORYTable.PutInt64("CoreInitQty", Me.C1NCoreQty.Value)
            Me.TINVENTORYTable.PutDateTime("DateEnt", Now.Date)
            Me.TINVENTORYTable.PutInt64("Qty", Me.C1NQty.Value)
            Me.TINVENTORYTable.PutInt64("QtyIn", Me.C1NQtyIn.Value)
            Me.TINVENTORYTable.PutInt64("QtyOut", Me.C1NQtyOut.Value)
            Me.TINVENTORYTable.PutInt64("CoreQty", Me.C1NCoreQty.Value)
            Me.TINVENTORYTable.PutInt64("CoreQtyIn", Me.C1NCoreQtyIn.Value)
            Me.TINVENTORYTable.PutInt64("CoreQtyOut", Me.C1NCoreQtyOut.Value)
            Me.TINVENTORYTable.PutDouble("FleetPstAmt", 0.0)
            Me.TINVENTORYTable.PutDouble("PstAmt", 0.0)
        Else
            'load part record and update
            cPartNo = cPartNo.ToString.Trim.ToUpper
            cPartNo = FillInSpace(cPartNo.ToString, 20)
            If TINVENTORYTable.Find("PARTNO:" + PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) = False Then
                MsgBox("Part Code Record Locked by another.  Cannot Save record.", vbCritical + vbOKOnly, "Save Changes to Part Code Record")
                Return
            End If
            If LockRecord(Me.TINVENTORYTable, "Inventory Parts record") = False Then
                MsgBox("Part Code Record Locked by another.  Cannot Save record.", vbCritical + vbOKOnly, "Save Changes to Part Code Record")
                Return
            End If
            ' Core counts are overwritten only while all four stored core fields are zero; after
            ' any core activity, the stored core figures are kept whatever the form shows.
            If GetInt64Data(Me.TINVENTORYTable, "CoreInitQty") = 0 And GetInt64Data(Me.TINVENTORYTable, "CoreQty") = 0 And GetInt64Data(Me.TINVENTORYTable, "CoreQtyIn") = 0 And GetInt64Data(Me.TINVENTORYTable, "CoreQtyOut") = 0 Then
                Me.TINVENTORYTable.PutInt64("CoreInitQty", Me.C1NCoreQty.Value)
                Me.TINVENTORYTable.PutInt64("CoreQty", Me.C1NCoreQty.Value)
                Me.TINVENTORYTable.PutInt64("CoreQtyIn", Me.C1NCoreQtyIn.Value)
                Me.TINVENTORYTable.PutInt64("CoreQtyOut", Me.C1NCoreQtyOut.Value)
            End If
        End If
        ' The fields from here on are written for both insert and update; the part number is
        ' trimmed and upper-cased, while description, location, size, make, barcode and factory
        ' part number are stored as typed.
        Me.TINVENTORYTable.PutString("PartNo", Me.TxtPartNo.Text.ToString.Trim.ToUpper)
        Me.TINVENTORYTable.PutString("Descript", Me.TxtDesc.Text.ToString)
        Me.TINVENTORYTable.PutDouble("Price", Me.C1NPrice.Value)
        Me.TINVENTORYTable.PutDouble("Levy", Me.C1NLevy.Value)
        Me.TINVENTORYTable.PutDouble("FleetPrice", Me.C1NFleetPrice.Value)
        Me.TINVENTORYTable.PutDouble("CorePrice", Me.C1NCorePrice.Value)
        Me.TINVENTORYTable.PutBoolean("Active", Me.ChkActive.Checked)
        Me.TINVENTORYTable.PutBoolean("ChgGst", Me.ChkChgGst.Checked)
        Me.TINVENTORYTable.PutBoolean("ChgPst", Me.ChkChgPst.Checked)
        Me.TINVENTORYTable.PutBoolean("CorePart", Me.ChkCorePart.Checked)
        Me.TINVENTORYTable.PutBoolean("OverRideTax", Me.ChkOverRideTax.Checked)
        Me.TINVENTORYTable.PutBoolean("ChgOtherTax1", ChkChgOtherTax1.Checked)
        Me.TINVENTORYTable.PutBoolean("ChgOtherTax2", ChkChgOtherTax2.Checked)
        Me.TINVENTORYTable.PutBoolean("ChgOtherTax3", ChkChgOtherTax3.Checked)
        Me.TINVENTORYTable.PutBoolean("ChgOtherTax4", ChkChgOtherTax4.Checked)
        Me.TINVENTORYTable.PutBoolean("Reorder", Me.ChkReOrder.Checked)
        Me.TINVENTORYTable.PutString("Location", Me.TxtLocation.Text.ToString)
        Me.TINVENTORYTable.PutString("Size", Me.TxtSize.Text.ToString)
        Me.TINVENTORYTable.PutString("Make", Me.TxtMake.Text.ToString)
        Me.TINVENTORYTable.PutString("BarCode", Me.TxtBarCode.Text.ToString)
        Me.TINVENTORYTable.PutString("FactPartNo", Me.TxtFactPartNo.Text.ToString)
        Me.TINVENTORYTable.PutString("CatCode", Me.TxtCatCode.Text.ToString.Trim)
        Me.TINVENTORYTable.PutInt64("ReOrdQty", Me.C1NReOrdQty.Value)
        Me.TINVENTORYTable.PutDouble("Cost", Me.C1NCost.Value)
        Me.TINVENTORYTable.PutDouble("Price2", Me.C1NPrice2.Value)
        Me.TINVENTORYTable.PutDouble("Price3", Me.C1NPrice3.Value)
        Me.TINVENTORYTable.PutString("Unit", Me.CmbUnit.Text)
        Me.TINVENTORYTable.PutString("Vendor", Me.TxtVendor.Text.ToString.Trim.ToUpper)
        Me.TINVENTORYTable.PutString("UserId", iUserId.ToString.Trim)
        ' ChgDate keeps the full date and time, which LoadPartRec displays with seconds.
        Me.TINVENTORYTable.PutDateTime("ChgDate", Now)
        Me.TINVENTORYTable.Post()
        ' The row is unlocked by its own row id after Post; this runs in both insert and edit
        ' mode.
        Me.TINVENTORYTable.Unlock(Me.TINVENTORYTable.CurrentRow.RowId)
        ' The part code and category are left in shared globals for the caller to read after the
        ' dialog closes.
        iRetVal = TxtPartNo.Text.ToString
        iPartCatCode = TxtCatCode.Text.ToString.Trim
        'add photo if desired
        LoadPartPicFile()
        'done
        lSecond = True
        If Me.lNewPartNo = True Then
            ' Answering Yes keeps the dialog open and calls LoadPartRec with add mode still on, so
            ' the next part starts from a blank form and lSecond stays True.
            If MsgBox("Add Another Parts Inventory Item?", MsgBoxStyle.YesNo, "Add Another Parts Inventory Item") = MsgBoxResult.Yes Then
                LoadPartRec()
            Else
                Me.DialogResult = DialogResult.OK
            End If
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Syncs the picture row with cPicPath: an existing row with a path is locked and overwritten,
    ''' an existing row with no path is deleted, a missing row with a path is inserted, and a
    ''' missing row with no path, or a blank part code, changes nothing.
    ''' </summary>
    Private Sub LoadPartPicFile()
        Dim cCode As String = Me.TxtPartNo.Text.ToString.Trim.ToUpper   'part code
        'add or remove picture
        If cCode.ToString.Length > 0 Then
            cCode = FillInSpace(cCode.ToString, 20)
            If TPICTable.Find("PARTNO:" + PrepareStr(cCode.ToString), "PARTPIC_PARTNO", False, False) = True Then
                'load picture file
                If cPicPath.ToString.Trim.Length > 0 Then
                    ' If the lock cannot be taken, the stored picture is left as it was and no
                    ' message is shown.
                    If LockRecord(TPICTable, "Parts Image Record") = True Then
                        TPICTable.PutFromFile("Photo", cPicPath.ToString.Trim)
                        TPICTable.Post()
                        TPICTable.Unlock(TPICTable.CurrentRow.RowId)
                    End If
                Else
                    TPICTable.Delete()
                    TPICTable.Post()
                    TPICTable.Unlock(TPICTable.CurrentRow.RowId)
                End If
            Else
                If cPicPath.ToString.Trim.Length > 0 Then
                    TPICTable.Insert()
                    ' The PartNo field is given the trimmed code, while the lookup above used the
                    ' padded form from FillInSpace.
                    TPICTable.PutString("PartNo", cCode.ToString.Trim)
                    TPICTable.PutFromFile("Photo", cPicPath.ToString.Trim)
                    TPICTable.Post()
                    TPICTable.Unlock(TPICTable.CurrentRow.RowId)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires only when TxtPartNo loses focus, which in edit mode cannot happen because the box is
    ''' disabled, so this check applies to new parts.
    ''' </summary>
    Private Sub TxtPartNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim cNewNo As String = Me.TxtPartNo.Text.ToString.Trim.ToUpper
        lAddErr = False
        If cNewNo.ToString.Length > 0 Then
            cNewNo = FillInSpace(cNewNo.ToString, 20)
            ' A code that is already on file is rejected: the box is cleared and e.Cancel keeps
            ' focus in it, and lAddErr blocks Save.
            If TINVENTORYTable.Find("PARTNO:" & PrepareStr(cNewNo.ToString), "PARTS_PARTNO", False, False) = True Then
                lAddErr = True
                MsgBox("Part Code Already on File. Please Enter a Unique Part Code!", vbCritical + vbOKOnly, "Part Code Validation")
                Me.TxtPartNo.Clear()
                e.Cancel = True
            End If
        Else
            ' A blank code sets lAddErr but does not cancel, so focus may move on while Save stays
            ' blocked until a valid code is entered.
            MsgBox("Blank Part Code. Please Enter a Unique Part Code!", vbCritical + vbOKOnly, "Part Code Validation")
            lAddErr = True
        End If

    End Sub

    ''' <summary>
    ''' When cost is non-zero, each of Price, Price2, Price3 and FleetPrice is either filled from
    ''' the markup rate if it is zero, or raised if its markup on cost is below the rate; a zero
    ''' cost skips everything, which also avoids dividing by zero.
    ''' </summary>
    Private Sub C1NCost_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NCost.Validating
        'if cost and price are both 0 try to get default pricing first
        Dim cNewNo As String = Me.TxtCatCode.Text.ToString
        If Not (Me.C1NCost.Value = 0) Then
            Dim nMarkUp As Double
            Dim nTemp As Double
            ' For a zero price with cost 10 and rate 0.25, the price becomes 10 + 10 * 0.25 =
            ' 12.50; Math.Round uses its default midpoint-to-even rule.
            If Me.C1NPrice.Value = 0 Then
                'get default markup rate1 from system defaults
                nMarkUp = GetMarkupRate("PRICE1", cNewNo.ToString)
                ' A rate of zero or below leaves the price untouched, in both the zero and the
                ' non-zero case.
                If nMarkUp > 0 Then
                    nMarkUp = Me.C1NCost.Value * nMarkUp
                    Me.C1NPrice.Value = Math.Round(Me.C1NCost.Value + nMarkUp, 2)
                End If
            Else
                'price1 <> 0 update if different
                ' calculate markup price
                nTemp = Me.C1NPrice.Value - Me.C1NCost.Value
                nMarkUp = GetMarkupRate("PRICE1", cNewNo.ToString)
                If nMarkUp > 0 Then
                    nTemp = nTemp / Me.C1NCost.Value
                    ' nTemp is now the markup on cost, the same basis a new price uses.
                    ' With cost 10 and rate 0.4, a price of 12 gives 0.2 and becomes 14.00.
                    ' A price of 15 gives 0.5 and is kept. A price of 14 gives 0.4 and is kept.
                    ' A price below cost gives a negative markup and is always reset.
                    If nTemp < nMarkUp Then
                        nMarkUp = Me.C1NCost.Value * nMarkUp
                        Me.C1NPrice.Value = Math.Round(Me.C1NCost.Value + nMarkUp, 2)
                    End If
                End If
            End If
            'price2
            If Me.C1NPrice2.Value = 0 Then
                'get default markup rate2 from system defaults
                nMarkUp = GetMarkupRate("PRICE2", cNewNo.ToString)
                If nMarkUp > 0 Then
                    nMarkUp = Me.C1NCost.Value * nMarkUp
                    Me.C1NPrice2.Value = Math.Round(Me.C1NCost.Value + nMarkUp, 2)
                End If
            Else
                'price2 <> 0 update if different
                ' calculate markup price
                nTemp = Me.C1NPrice2.Value - Me.C1NCost.Value
                nMarkUp = GetMarkupRate("PRICE2", cNewNo.ToString)
                If nMarkUp > 0 Then
                    nTemp = nTemp / Me.C1NCost.Value
                    If nTemp < nMarkUp Then
                        nMarkUp = Me.C1NCost.Value * nMarkUp
                        Me.C1NPrice2.Value = Math.Round(Me.C1NCost.Value + nMarkUp, 2)
                    End If
                End If
            End If
            'price3
            If Me.C1NPrice3.Value = 0 Then
                'get default markup rate3 from system defaults
                nMarkUp = GetMarkupRate("PRICE3", cNewNo.ToString)
                If nMarkUp > 0 Then
                    nMarkUp = Me.C1NCost.Value * nMarkUp
                    Me.C1NPrice3.Value = Math.Round(Me.C1NCost.Value + nMarkUp, 2)
                End If
            Else
                'price3 <> 0 update if different
                ' calculate markup price
                nTemp = Me.C1NPrice3.Value - Me.C1NCost.Value
                nMarkUp = GetMarkupRate("PRICE3", cNewNo.ToString)
                If nMarkUp > 0 Then
                    nTemp = nTemp / Me.C1NCost.Value
                    If nTemp < nMarkUp Then
                        nMarkUp = Me.C1NCost.Value * nMarkUp
                        Me.C1NPrice3.Value = Math.Round(Me.C1NCost.Value + nMarkUp, 2)
                    End If
                End If
            End If
            'fleetprice
            If Me.C1NFleetPrice.Value = 0 Then
                'get default fleet markup rate from system defaults
                nMarkUp = GetMarkupRate("FLEET", cNewNo.ToString)
                If nMarkUp > 0 Then
                    nMarkUp = Me.C1NCost.Value * nMarkUp
                    Me.C1NFleetPrice.Value = Math.Round(Me.C1NCost.Value + nMarkUp, 2)
                End If
            Else
                'fleetprice <> 0 update if different
                ' calculate markup price
                nTemp = Me.C1NFleetPrice.Value - Me.C1NCost.Value
                nMarkUp = GetMarkupRate("FLEET", cNewNo.ToString)
                If nMarkUp > 0 Then
                    nTemp = nTemp / Me.C1NCost.Value
                    If nTemp < nMarkUp Then
                        nMarkUp = Me.C1NCost.Value * nMarkUp
                        Me.C1NFleetPrice.Value = Math.Round(Me.C1NCost.Value + nMarkUp, 2)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the first price into a zero fleet price; a fleet price that is already non-zero,
    ''' including one set from cost, is left alone.
    ''' </summary>
    Private Sub C1NPrice_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NPrice.Validating
        If Me.C1NFleetPrice.Value = 0 Then
            Me.C1NFleetPrice.Value = Me.C1NPrice.Value
        End If
    End Sub

    Private Sub TxtCatCode_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtCatCode.DoubleClick
        LookPartCat()
    End Sub

    ''' <summary>
    ''' F5 opens the category lookup, the same as double-clicking the box.
    ''' </summary>
    Private Sub TxtCatCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtCatCode.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartCat()
        End If
    End Sub

    ''' <summary>
    ''' A blank category is allowed; a non-blank one must have a description on file, otherwise the
    ''' box is cleared and focus is held, and the now-empty box then passes on the next try.
    ''' </summary>
    Private Sub TxtCatCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCatCode.Validating
        Dim cNewNo As String = Me.TxtCatCode.Text.ToString.ToUpper.Trim
        Me.LblCatCode.ResetText()
        If cNewNo.ToString.Length > 0 Then
            cNewNo = FillInSpace(cNewNo.ToString, 20)
            Dim cCat As String = ValidateIDReturnNameOrDecription("PARTCAT", "CATCODE", cNewNo.ToString, "CATDESC", "").ToString.Trim
            If cCat.ToString.Trim.Length > 0 Then
                Me.LblCatCode.Text = cCat.ToString.Trim
            Else
                MsgBox("Parts Category Code NOT on File.", vbCritical + vbOKOnly, "Parts Category Code Validation")
                Me.TxtCatCode.Clear()
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick an image file, shows it, and records its path in cPicPath so that the
    ''' next save stores it through LoadPartPicFile.
    ''' </summary>
    Private Sub ShowFiles()
        Dim Flname As String

        Try

            Dim OFDlg = Me.OfDialog ' Create OpenFileDialog 
            With OFDlg
                'set the OFD default values
                .Reset()
                .AddExtension = True
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "bmp"
                .DereferenceLinks = True
                .Filter = "Image Files(*.BMP;*.JPEG;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPEG;*.JPG;*.GIF;*.PNG"
                .Multiselect = False
                .RestoreDirectory = True
                .ShowHelp = True
                .ShowReadOnly = False
                .Title = "Select Parts Image File"
                .ValidateNames = True

                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    Flname = .FileName
                    Dim FL As System.IO.FileStream
                    ' The chosen file is copied into a new Bitmap and the stream is closed in
                    ' Finally, so the file is not held open after loading.
                    FL = New System.IO.FileStream(Flname.ToString, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    Try
                        Using Img As Image = Image.FromStream(FL)
                            Me.PBLogo.Image = New Bitmap(Img)
                        End Using
                    Finally
                        FL.Close()
                    End Try
                    ' The path is recorded only after the image loads; if the file is not a
                    ' readable image, the exception is reported below and cPicPath keeps its
                    ' previous value.
                    cPicPath = Flname.ToString
                    Me.PBLogo.Show()
                    Flname = Nothing
                    FL = Nothing
                End If
            End With
            OFDlg = Nothing

        Catch ex As Exception
            ' Any failure while choosing or reading the file is shown to the user and the form
            ' stays as it was.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK)
        End Try

    End Sub
    Private Sub BtnUpLoad_Click(sender As Object, e As System.EventArgs) Handles BtnUpLoad.Click
        Call ShowFiles()
    End Sub

    ''' <summary>
    ''' Clearing the path means the next save deletes the stored picture row for this part.
    ''' </summary>
    Private Sub BtnRemove_Click(sender As Object, e As System.EventArgs) Handles BtnRemove.Click
        Me.PBLogo.Image = Nothing
        cPicPath = ""
    End Sub

    Private Sub TxtVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    ''' <summary>
    ''' F5 opens the vendor lookup, the same as double-clicking the box.
    ''' </summary>
    Private Sub TxtVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' A blank vendor is allowed; an unknown one is reported and cleared, but e.Cancel is never set
    ''' here, so unlike the category check focus may leave the box.
    ''' </summary>
    Private Sub TxtVendor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim cNewNo As String = Me.TxtVendor.Text.ToString.Trim.ToUpper
        Me.LblVendor.ResetText()
        If cNewNo.ToString.Length > 0 Then
            cNewNo = FillInSpace(cNewNo.ToString, 20)
            Dim cVend As String = ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cNewNo.ToString, "NAME", "").ToString.Trim
            If cVend.ToString.Trim.Length > 0 Then
                Me.LblVendor.Text = cVend.ToString.Trim
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", vbCritical + vbOKOnly, "Vendor Code Validation")
                Me.TxtVendor.Clear()
            End If
        End If
    End Sub

End Class
