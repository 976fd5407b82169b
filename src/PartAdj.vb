' A dialog that records a manual stock adjustment for one part. It loads the part's cost, price,
' core cost and description from PARTS and lets the user enter quantities and notes. On save it
' writes an INADJ row and adds the quantities to the part's counts. Core parts with a nonzero core
' quantity also get a COREADJ row, linked to the INADJ row by AdjId, and their core counts change.
' The tables are opened in Load and closed and disposed in FormClosing, so LoadInAdjRec and
' BtnSave_Click only work between those two events. The result goes back through SysVar.iRetVal
' and DialogResult: the new adjustment id with OK, or the constructor's id with No.
Option Compare Text

Public Class PartAdj
    Dim cPartNo As String
    Dim nAdjId As Long
    ''' <summary>
    ''' Set by the quantity Validating handlers and cleared only by LoadInAdjRec or
    ''' C1NQty_Validating; while True, BtnSave_Click refuses to save.
    ''' </summary>
    Dim lAddErr As Boolean
    ''' <summary>
    ''' The part's Price, read in LoadInAdjRec and copied unchanged into the INADJ row; it stays 0
    ''' if the part is not found.
    ''' </summary>
    Dim nPrice As Double
    Dim TINVENTORYTable As VistaDB.DDA.IVistaDBTable
    Dim TADJUSTTable As VistaDB.DDA.IVistaDBTable
    Dim TCOREADJUSTTable As VistaDB.DDA.IVistaDBTable


    ''' <summary>
    ''' cCode is the part number to adjust and nId the adjustment id handed back on Cancel; cCode
    ''' must not be Nothing, since ToString is called on it.
    ''' </summary>
    Public Sub New(ByVal cCode As String, ByVal nId As Long)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cPartNo = cCode.ToString
        nAdjId = nId
    End Sub

    Private Sub LoadInAdjRec()
        lAddErr = False
        LblPart.ResetText()
        nPrice = 0
        C1DDateRec.Value = Now.Date
        TxtNotes.Clear()
        C1NQty.Value = 0
        C1NCost.Value = 0
        C1NCoreQty.Value = 0
        C1NCoreCost.Value = 0
        TxtPartNo.Enabled = False
        cPartNo = cPartNo.ToString.Trim
        ' Part numbers shorter than 20 characters go through SysFunc.FillInSpace with 20 before
        ' the lookup; BtnSave_Click repeats the same trim-and-fill so both lookups use the same
        ' key.
        If cPartNo.ToString.Length < 20 Then
            cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        End If
        ' If the part is not in PARTS the form still opens, with zero price and costs and an empty
        ' description.
        If TINVENTORYTable.Find("PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) Then
            'load in the inventory items and costs
            nPrice = DBFOpen.GetDoubleData(TINVENTORYTable, "Price")
            C1NCost.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Cost")
            LblPart.Text = DBFOpen.GetStrData(TINVENTORYTable, "Descript").ToString.Trim
            ' Core cost is only loaded for parts flagged COREPART; for other parts it stays 0.
            If DBFOpen.GetBooleanData(TINVENTORYTable, "COREPART") = True Then
                C1NCoreCost.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "CorePrice")
            End If
            LblPart.Text = DBFOpen.GetStrData(TINVENTORYTable, "Descript").ToString.Trim
        End If
        ' Part number, date and both costs are read-only, so only the two quantities and the notes
        ' can be edited, and the costs saved are the ones read from PARTS.
        TxtPartNo.Enabled = False
        C1DDateRec.Enabled = False
        C1NCoreCost.Enabled = False
        C1NCost.Enabled = False
        ' With focus on the quantity box, leaving it fires C1NQty_Validating, which sets or clears
        ' lAddErr.
        C1NQty.Focus()
    End Sub


    ''' <summary>
    ''' Closes and disposes the tables opened in PartAdj_Load; assigning Nothing to the value fields
    ''' resets them to their defaults.
    ''' </summary>
    Private Sub PartAdj_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cPartNo = Nothing
        nAdjId = Nothing
        nPrice = Nothing
        lAddErr = Nothing
        TINVENTORYTable.Close()
        TCOREADJUSTTable.Close()
        TADJUSTTable.Close()
        TINVENTORYTable.Dispose()
        TCOREADJUSTTable.Dispose()
        TADJUSTTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub PartAdj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the next control like Tab, and suppressing the key stops it from also
            ' reaching the focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PartAdj_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TINVENTORYTable = DBFOpen.OpenOneFile("PARTS")
        TCOREADJUSTTable = DBFOpen.OpenOneFile("COREADJ")
        TADJUSTTable = DBFOpen.OpenOneFile("INADJ")
        'Load the ToolTip text
        Me.ToolTip.SetToolTip(Me.C1DDateRec, "Enter Adjustment Date")
        Me.ToolTip.SetToolTip(Me.C1NCost, "Enter Cost per unit")
        Me.ToolTip.SetToolTip(Me.C1NQty, "Enter Quantity to Adjust. Enter Negative (-) to Reduce Quantity. Positive to Increase Quantity.")
        Me.ToolTip.SetToolTip(Me.C1NCoreCost, "Enter Core Cost per unit")
        Me.ToolTip.SetToolTip(Me.C1NCoreQty, "Enter Core Quantity to Adjust. Enter Negative (-) to Reduce Quantity. Positive to Increase Quantity.")
        Me.ToolTip.SetToolTip(Me.TxtNotes, "Enter Adjustment Notes or comments.")
        Me.ToolTip.SetToolTip(Me.BtnSave, "Save Part Inventory Item Adjustment Record")
        Me.ToolTip.SetToolTip(Me.BtnCancel, "Close and Exit Part Inventory Item Adjustment Screen")
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        TxtPartNo.Text = cPartNo.ToString.Trim
        ' Runs after the tables are opened, since LoadInAdjRec searches TINVENTORYTable.
        LoadInAdjRec()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel hands back the id that was passed to the constructor.
        SysVar.iRetVal = nAdjId.ToString
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nNewAdjId As Int64
        Dim nCost As Double
        Dim nQty As Int64
        Dim nQtyIn As Int64
        Dim nCoreAdjId As Int64
        Dim nCoreQty As Int64

        ' Only errors flagged by the Validating handlers block the save; the quantity itself is
        ' not rechecked here.
        If lAddErr = True Then
            MsgBox("Error in Quantity Entered.  Please Re-Enter Quantity to adjust", MsgBoxStyle.Critical, "Add Part Inventory Item Adjustment Record")
            Exit Sub
        End If
        ' The part record is locked before the adjustment row is written, so a part that another
        ' user holds leaves nothing posted.
        If TINVENTORYTable.Find("PARTNO:" & SysFunc.PrepareStr(SysFunc.FillInSpace(cPartNo.ToString.Trim, 20)), "PARTS_PARTNO", False, False) AndAlso DBFOpen.LockRecord(TINVENTORYTable, "Parts Inventory Record") = False Then
            Exit Sub
        End If
        nNewAdjId = SysFunc.ReturnNextInt64Id("INADJ", "ADJID")
        TADJUSTTable.Insert()
        TADJUSTTable.PutInt64("AdjId", nNewAdjId)
        ' nAdjId now holds the new id so the COREADJ row below links to this INADJ row through
        ' AdjId.
        nAdjId = nNewAdjId
        TADJUSTTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
        TADJUSTTable.PutString("Vendor", " ")
        TADJUSTTable.PutDouble("Price", nPrice)
        TADJUSTTable.PutInt64("PoNum", 0)
        TADJUSTTable.PutString("Notes", TxtNotes.Text.ToString)
        TADJUSTTable.PutString("Type", "ADJ")
        TADJUSTTable.PutString("PayableInvoice", " ")
        TADJUSTTable.PutBoolean("PayablePosted", False)
        TADJUSTTable.PutBoolean("PayInvBlank", True)
        TADJUSTTable.PutInt64("Qty", C1NQty.Value)
        TADJUSTTable.PutDouble("Cost", C1NCost.Value)
        TADJUSTTable.PutInt64("CoreQty", C1NCoreQty.Value)
        TADJUSTTable.PutDouble("CoreCost", C1NCoreCost.Value)
        TADJUSTTable.PutInt64("PoDetId", 0)
        ' A null date is stored as null in INADJ, while the COREADJ row below falls back to
        ' today's date.
        If C1DDateRec.ValueIsDbNull = False Then
            TADJUSTTable.PutDateTime("DateRec", C1DDateRec.Value)
        Else
            TADJUSTTable.PutNull("DateRec")
        End If
        TADJUSTTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TADJUSTTable.PutDateTime("ChgDate", Now)
        TADJUSTTable.Post()
        TADJUSTTable.Unlock(TADJUSTTable.CurrentRow.RowId)
        ' The new id is published before the inventory update, so it is returned even if the part
        ' lookup or lock below fails.
        SysVar.iRetVal = nNewAdjId.ToString
        cPartNo = cPartNo.ToString.Trim
        If cPartNo.ToString.Length < 20 Then
            cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        End If
        ' Its record was locked before the INADJ record was written. If the part is not found,
        ' the INADJ record above is already posted, but no counts change and the dialog still
        ' returns OK.
        If TINVENTORYTable.Find("PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) Then
            If DBFOpen.LockRecord(TINVENTORYTable, "Parts Inventory Record") Then
                nCost = C1NCost.Value
                nQty = C1NQty.Value
                ' Qty and QtyIn both move by the signed entered quantity: entering -3 on a part
                ' with Qty 10 and QtyIn 25 stores 7 and 22.
                nQtyIn = nQty + DBFOpen.GetInt64Data(TINVENTORYTable, "QtyIn")
                nQty = nQty + DBFOpen.GetInt64Data(TINVENTORYTable, "Qty")
                TINVENTORYTable.PutInt64("Qty", nQty)
                TINVENTORYTable.PutInt64("QtyIn", nQtyIn)
                'now add core qty and cost if needed
                If DBFOpen.GetBooleanData(TINVENTORYTable, "COREPART") = True And Not (C1NCoreQty.Value = 0) Then
                    nCoreQty = C1NCoreQty.Value
                    ' nCoreAdjId holds the new CoreQtyIn total here, before it is reused for the
                    ' COREADJ id at the start of the With block.
                    nCoreAdjId = nCoreQty + DBFOpen.GetInt64Data(TINVENTORYTable, "CoreQtyIn")
                    nCoreQty = nCoreQty + DBFOpen.GetInt64Data(TINVENTORYTable, "CoreQty")
                    TINVENTORYTable.PutInt64("CoreQty", nCoreQty)
                    TINVENTORYTable.PutInt64("CoreQtyIn", nCoreAdjId)
                    ' CorePrice only rises: a stored 12.50 with an entered 15 becomes 15, while an
                    ' entered 10 leaves 12.50.
                    If DBFOpen.GetDoubleData(TINVENTORYTable, "COREPRICE") < C1NCoreCost.Value Then
                        TINVENTORYTable.PutDouble("CorePrice", C1NCoreCost.Value)
                    End If
                    With TCOREADJUSTTable
                        nCoreAdjId = SysFunc.ReturnNextInt64Id("COREADJ", "COREADJID")
                        .Insert()
                        .PutInt64("CoreAdjId", nCoreAdjId)
                        .PutInt64("AdjId", nAdjId)
                        .PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
                        .PutString("Vendor", " ")
                        .PutString("Notes", TxtNotes.Text.ToString)
                        .PutInt64("Qty", C1NCoreQty.Value)
                        .PutInt64("QtyOut", 0)
                        .PutInt64("QtyIn", C1NCoreQty.Value)
                        .PutDouble("Cost", C1NCoreCost.Value)
                        nQty = C1NCoreQty.Value
                        ' Rounded to cents, for example 4 × 12.345 gives 49.38.
                        .PutDouble("TotalCost", Math.Round(nQty * C1NCoreCost.Value, 2))
                        ' This block only runs for a nonzero core quantity, so Complete is False
                        ' for added cores and True for removed ones.
                        If C1NCoreQty.Value > 0 Then
                            .PutBoolean("Complete", False)
                        Else
                            .PutBoolean("Complete", True)
                        End If
                        If C1DDateRec.ValueIsDbNull = False Then
                            .PutDateTime("AdjDate", C1DDateRec.Value)
                        Else
                            .PutDateTime("AdjDate", Now.Date)
                        End If
                        .PutString("UserId", SysVar.iUserId.ToString.Trim)
                        .PutDateTime("ChgDate", Now)
                        .Post()
                        .Unlock(.CurrentRow.RowId)
                    End With
                End If
                ' The part row is posted after the COREADJ row, so the quantity and core count
                ' changes are written together in this one Post.
                TINVENTORYTable.Post()
                TINVENTORYTable.Unlock(TINVENTORYTable.CurrentRow.RowId)
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub C1NQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NQty.Validating
        lAddErr = False
        ' Clears the flag first, so correcting the quantity to a nonzero value enables saving
        ' again.
        If C1NQty.Value = 0 Then
            lAddErr = True
            MsgBox("Please enter quantity to adjust!", MsgBoxStyle.Critical, "Quantity Validation")
        End If
    End Sub

    Private Sub C1NCoreQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCoreQty.Validating
        ' Only ever sets lAddErr; the flag is cleared again only when C1NQty passes its own
        ' validation.
        If C1NCoreQty.Value = 0 AndAlso C1NQty.Value = 0 Then
            lAddErr = True
        End If
    End Sub
End Class
