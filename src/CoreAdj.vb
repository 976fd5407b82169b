' A dialog form for entering a new core adjustment for a part or editing an existing one in the
' COREADJ table. Load opens the table and then calls LoadCoreAdjRec. That method either prefills
' the form from the PARTS row or reads the existing adjustment row by its id. Save checks the
' quantity, then inserts a row or locks and overwrites the found one, and posts it. For new
' adjustments only, it then adds the quantity to the part's core totals in PARTS. The vendor can
' be browsed with F5 or a double-click, and it is checked against VENDOR when the box is left.
Option Compare Text

Imports System.ComponentModel
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Engine
Imports VistaDB.Provider
Public Class CoreAdj
    ''' <summary>
    ''' Part number handed in by the caller. On the new path it is upper-cased and padded to width
    ''' 20 through FillInSpace before it is used as the PARTS key.
    ''' </summary>
    Private cPartNo As String

    ''' <summary>
    ''' Id of the adjustment row to edit. After an insert it is replaced by the newly issued id.
    ''' </summary>
    Private nCoreAdjId As Long

    ''' <summary>
    ''' Selects the insert/prefill path or the find/edit path, in both LoadCoreAdjRec and
    ''' BtnSave_Click.
    ''' </summary>
    Private lNewCoreAdj As Boolean

    Private lAddErr As Boolean

    ''' <summary>
    ''' Opened in Load and closed in FormClosing. LoadCoreAdjRec and BtnSave_Click both assume Load
    ''' has already opened it.
    ''' </summary>
    Private TCoreAdjustTable As IVistaDBTable

    ''' <summary>
    ''' Only stores the arguments; no data is read until the Load event.
    ''' </summary>
    Public Sub New(ByVal cCode As String, ByVal nId As Long, ByVal lNew As Boolean)

        ' This call is required by the designer.
        InitializeComponent()
        cPartNo = cCode.ToString
        lNewCoreAdj = lNew
        nCoreAdjId = nId

    End Sub

    ''' <summary>
    ''' Opens the vendor browser seeded with the current text. The choice is read back from the
    ''' shared iStrData only when the dialog returns OK, so a cancel leaves the box unchanged.
    ''' </summary>
    Private Sub LookVendor()
        Dim F As LookVend

        iStrData = " "
        F = New LookVend(TxtVendor.Text.ToString)
        If F.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = iStrData.ToString
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the controls for either a blank new adjustment or an existing one. Labels are reset
    ''' first so that stale descriptions never remain.
    ''' </summary>
    Private Sub LoadCoreAdjRec()
        Dim I As Integer
        Dim cSql As String
        Dim TabFile As DataSet
        Dim cFlds As String
        Dim da As VistaDBDataAdapter
        Dim cPartNum As String
        '
        lAddErr = False
        LblPart.ResetText()
        LblVendor.ResetText()
        TxtPartNo.Enabled = False
        '
        If lNewCoreAdj Then                               'new adjustment or write-off
            C1DAdjDate.Value = Now.Date
            TxtNotes.Clear()
            ' The padded form is the lookup key, while the text box shows the trimmed form.
            cPartNo = FillInSpace(cPartNo.ToUpper, 20)
            TxtPartNo.Text = cPartNo.ToString.Trim
            C1NQty.Value = 0
            C1NCost.Value = 0
            TxtVendor.Text = ""
            TabFile = New DataSet
            cFlds = "PARTNO, DESCRIPT, VENDOR, COREPRICE"
            cSql = "SELECT " & cFlds.ToString & " FROM PARTS WHERE PARTNO = @PartNo"
            Try
                da = New VistaDBDataAdapter
                da.SelectCommand = New VistaDBCommand(cSql.ToString, TConn)
                da.SelectCommand.Parameters.AddWithValue("@PartNo", cPartNo.ToString)
                da.Fill(TabFile, "PARTS")
                da.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
            End Try
            With TabFile
                ' If Fill threw, no PARTS table exists, the upper bound becomes -1 and the loop is
                ' skipped. If several rows match, the last one wins.
                For I = 0 To If(.Tables.Contains("PARTS"), .Tables("PARTS").Rows.Count, 0) - 1
                    LblPart.Text = .Tables("PARTS").Rows(I).Item("DESCRIPT").ToString.Trim
                    C1NCost.Value = TabFile.Tables("PARTS").Rows(I).Item("COREPRICE")
                    ' A blank vendor on the part does not overwrite the empty box.
                    If .Tables("PARTS").Rows(I).Item("VENDOR").ToString.Trim.Length > 0 Then
                        TxtVendor.Text = .Tables("PARTS").Rows(I).Item("VENDOR").ToString.Trim
                    End If
                Next
            End With
            TabFile.Dispose()
            TxtVendor.Focus()
        Else
            ' Finds the row through the COREADJ_COREADJID index. If it is not found, the form
            ' keeps its designer defaults and the cleared labels.
            If TCoreAdjustTable.Find("COREADJID:" & nCoreAdjId, "COREADJ_COREADJID", False, False) Then
                cPartNum = GetStrData(TCoreAdjustTable, "PartNo").ToString.Trim
                cPartNum = FillInSpace(cPartNum.ToString, 20)
                TxtPartNo.Text = cPartNum.ToString.Trim
                LblPart.Text = ReturnNameOrDecription("PARTS", "PARTNO", cPartNum.ToString, "DESCRIPT", "").ToString.Trim
                cPartNum = GetStrData(TCoreAdjustTable, "Vendor").ToString.Trim
                cPartNum = FillInSpace(cPartNum.ToString, 20)
                TxtVendor.Text = cPartNum.ToString.Trim
                LblVendor.Text = ReturnNameOrDecription("VENDOR", "VENDOR", cPartNum.ToString, "NAME", "").ToString.Trim
                ' A null date clears the picker instead of showing a default date.
                If TCoreAdjustTable.Get("AdjDate").IsNull Then
                    C1DAdjDate.Clear()
                Else
                    C1DAdjDate.Value = TCoreAdjustTable.Get("AdjDate").Value
                End If
                TxtNotes.Text = GetStrData(TCoreAdjustTable, "Notes").ToString.TrimEnd
                C1NQty.Value = GetInt64Data(TCoreAdjustTable, "Qty")
                C1NCost.Value = GetDoubleData(TCoreAdjustTable, "COST")
                TxtPartNo.Enabled = False
                C1DAdjDate.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets the fields and releases the table handle opened in Load.
    ''' </summary>
    Private Sub CoreAdj_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cPartNo = Nothing
        nCoreAdjId = 0
        lNewCoreAdj = False
        lAddErr = False
        TCoreAdjustTable.Close()
        TCoreAdjustTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter moves focus like Tab. Suppressing the key stops it from reaching the focused control.
    ''' </summary>
    Private Sub CoreAdj_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub CoreAdj_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The table must be open before LoadCoreAdjRec runs, because the edit path calls Find on
        ' it.
        TCoreAdjustTable = OpenOneFile("COREADJ")
        ToolTip.SetToolTip(C1NQty, "Enter Core Quantity to Adjust")
        ToolTip.SetToolTip(C1NCost, "Enter Core Cost")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes to this Core Adjustment on part")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor (Part Supplier) this part core received from. Press F5 or Double CLick to Browse")
        ToolTip.SetToolTip(BtnSave, "Save Part Core Adjustment Record")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Part Core Adjustment Screen")
        ToolTip.SetToolTip(C1DAdjDate, "Enter Adjustment Date.")
        LoadCoreAdjRec()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Returning No tells the caller that nothing was saved.
        DialogResult = Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Writes the adjustment. For new records it also increments the part's core counts.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim Nid As Long
        Dim cPartNum As String
        Dim nQty As Long
        Dim da As VistaDBDataAdapter
        Dim cParts As String
        '
        If C1NQty.Value = 0 Then
            MsgBox("Please Enter Quantity to Adjust!", MsgBoxStyle.Information, "Quantity to Adjust Required")
            Exit Sub
        End If
        If lNewCoreAdj Then
            Nid = ReturnNextInt64Id("COREADJ", "COREADJID")
            TCoreAdjustTable.Insert()
            TCoreAdjustTable.PutInt64("CoreAdjId", Nid)
            TCoreAdjustTable.PutInt64("AdjId", 0)
            ' Zero was rejected above, so Complete is True only for a negative quantity.
            If C1NQty.Value > 0 Then
                TCoreAdjustTable.PutBoolean("Complete", False)
            Else
                TCoreAdjustTable.PutBoolean("Complete", True)
            End If
            TCoreAdjustTable.PutInt64("QtyOut", 0)
            nCoreAdjId = Nid
        Else
            ' The row is found again and then locked. Either failure gives the same message and
            ' nothing is written.
            If Not TCoreAdjustTable.Find("COREADJID:" & nCoreAdjId, "COREADJ_COREADJID", False, False) Then
                MsgBox("Part Core Adjustment Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Part Core Adjustment Record")
                Exit Sub
            End If
            If Not LockRecord(TCoreAdjustTable, "Parts Core Adjustments") Then
                MsgBox("Part Core Adjustment Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Part Core Adjustment Record")
                Exit Sub
            End If
        End If
        TCoreAdjustTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
        TCoreAdjustTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
        TCoreAdjustTable.PutString("Notes", TxtNotes.Text.ToString)
        TCoreAdjustTable.PutInt64("Qty", C1NQty.Value)
        ' Qty and QtyIn both receive the entered quantity on every save, including edits.
        TCoreAdjustTable.PutInt64("QtyIn", C1NQty.Value)
        TCoreAdjustTable.PutDouble("Cost", C1NCost.Value)
        nQty = C1NQty.Value

        ' Rounded to two places, so a quantity of 3 at a cost of 12.50 stores 37.50. A negative
        ' quantity stores a negative total.
        TCoreAdjustTable.PutDouble("TotalCost", Math.Round(nQty * C1NCost.Value, 2))
        ' An empty date picker falls back to today's date.
        If Not C1DAdjDate.ValueIsDbNull Then
            TCoreAdjustTable.PutDateTime("AdjDate", C1DAdjDate.Value)
        Else
            TCoreAdjustTable.PutDateTime("AdjDate", Now.Date)
        End If
        TCoreAdjustTable.PutString("UserId", iUserId.ToString.Trim)
        TCoreAdjustTable.PutDateTime("ChgDate", Now)
        ' The row is posted before the current row is unlocked.
        TCoreAdjustTable.Post()
        TCoreAdjustTable.Unlock(TCoreAdjustTable.CurrentRow.RowId)
        '
        '
        If lNewCoreAdj Then
            cPartNum = TxtPartNo.Text.ToString.Trim
            cPartNum = FillInSpace(cPartNum.ToString, 20)
            nQty = C1NQty.Value
            Cursor.Current = Cursors.Hand
            Try
                da = New VistaDBDataAdapter
                ' The quantity goes into the SQL text and the part number is passed as a
                ' parameter. A quantity of -2 produces "COREQTY + -2", which lowers both counts.
                cParts = "UPDATE PARTS SET COREQTY = COREQTY + " & nQty & "," &
                          " COREQTYIN = COREQTYIN + " & nQty &
                          " WHERE PARTNO = @PartNo"
                da.UpdateCommand = New VistaDBCommand(cParts.ToString, TConn)
                da.UpdateCommand.Parameters.AddWithValue("@PartNo", cPartNum.ToString)
                With da
                    .UpdateCommand.ExecuteNonQuery()
                    .Dispose()
                End With
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
            End Try
            '
            Cursor.Current = Cursors.Default
        End If
        ' OK is returned even when the PARTS update failed, because the Catch only shows a
        ' message.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TxtVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtVendor.KeyDown
        ' F5 opens the same vendor browser as a double-click.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' A blank vendor is allowed. An unknown code shows a message and clears the box, but e.Cancel
    ''' is not set, so focus still moves on.
    ''' </summary>
    Private Sub TxtVendor_Validating(sender As Object, e As CancelEventArgs) Handles TxtVendor.Validating
        Dim cVendor As String
        '
        cVendor = TxtVendor.Text.ToString.Trim.ToUpper
        LblVendor.ResetText()
        If cVendor.ToString.Trim.Length > 0 Then
            cVendor = cVendor.ToString.Trim
            cVendor = FillInSpace(cVendor.ToString, 20)
            Dim cDescrip = ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cVendor.ToString, "NAME", "").ToString.Trim
            If cDescrip.ToString.Trim.Length > 0 Then
                LblVendor.Text = cDescrip.ToString.Trim
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
            End If
        End If
    End Sub

End Class
