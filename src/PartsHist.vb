' Lets the user find active parts with no sales or receipts on or before a cutoff date, review
' them in a grid, and mark the checked ones inactive. The PARTS table is opened on Load and stays
' open until FormClosing. Proceed runs MarkInActive, which reads PARTS and the INADJ receipts and
' fills the in-memory PHIST table through LoadPartsInActiveData; the grid is then bound to that
' table. BtnInActive_Click writes Active = False back to PARTS for each checked row and then runs
' the same load again, so the rows it changed drop out of the list. Option Compare Text makes
' string comparisons in this file ignore case.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports VistaDB.Provider
Imports VistaDB.DDA
Public Class PartsHist
    ''' <summary>
    ''' Holds the PHIST table that DbGPart is bound to. It is rebuilt on every load, so it is
    ''' Nothing until Proceed has run once.
    ''' </summary>
    Private dsInPart As DataSet
    ''' <summary>
    ''' PARTS table opened in PartsHist_Load. MarkInActive moves its cursor, and
    ''' LoadPartsInActiveData reads whichever record is current.
    ''' </summary>
    Private TINVENTORYTable As IVistaDBTable
    ''' <summary>
    ''' Builds the eleven PHIST columns in a fixed order, so grid column indexes follow it: 0 is
    ''' PARTNO, 9 is ACTIVE and 10 is SELECTED. The grid code relies on 0 and 10 by position.
    ''' </summary>
    Private Sub CreatePartsInActiveTable()
        Dim xTable As New DataTable("PHIST")
        Dim xColumn As DataColumn

        'PARTNO  
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.String")
        xColumn.ColumnName = "PARTNO"
        xColumn.ReadOnly = True
        xColumn.Unique = False
        xColumn.MaxLength = 20
        xTable.Columns.Add(xColumn)

        'DESCRIPT 
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.String")
        xColumn.ColumnName = "DESCRIPT"
        xColumn.ReadOnly = True
        xColumn.Unique = False
        xColumn.MaxLength = 200
        xTable.Columns.Add(xColumn)

        'CATCODE  
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.String")
        xColumn.ColumnName = "CATCODE"
        xColumn.ReadOnly = True
        xColumn.Unique = False
        xColumn.MaxLength = 20
        xTable.Columns.Add(xColumn)

        'QTY
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.Int64")
        xColumn.ColumnName = "QTY"
        xColumn.ReadOnly = True
        xColumn.Unique = False
        xTable.Columns.Add(xColumn)

        'MAKE  
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.String")
        xColumn.ColumnName = "MAKE"
        xColumn.ReadOnly = True
        xColumn.Unique = False
        xColumn.MaxLength = 30
        xTable.Columns.Add(xColumn)

        'COST
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.Double")
        xColumn.ColumnName = "COST"
        ' COST, the two dates, ACTIVE and SELECTED stay writable. SELECTED in particular must
        ' accept the grid checkbox edits.
        xColumn.ReadOnly = False
        xColumn.Unique = False
        xTable.Columns.Add(xColumn)

        'VENDOR  
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.String")
        xColumn.ColumnName = "VENDOR"
        xColumn.ReadOnly = True
        xColumn.Unique = False
        xColumn.MaxLength = 20
        xTable.Columns.Add(xColumn)

        'INVDATE
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.DateTime")
        xColumn.ColumnName = "INVDATE"
        xColumn.ReadOnly = False
        xColumn.Unique = False
        xTable.Columns.Add(xColumn)

        'PURCHDATE
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.DateTime")
        xColumn.ColumnName = "PURCHDATE"
        xColumn.ReadOnly = False
        xColumn.Unique = False
        xTable.Columns.Add(xColumn)

        'ACTIVE
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.Boolean")
        xColumn.ColumnName = "ACTIVE"
        xColumn.ReadOnly = False
        xColumn.Unique = False
        xTable.Columns.Add(xColumn)

        'SELECTED
        xColumn = New DataColumn
        xColumn.DataType = System.Type.GetType("System.Boolean")
        xColumn.ColumnName = "SELECTED"
        xColumn.ReadOnly = False
        xColumn.Unique = False
        xTable.Columns.Add(xColumn)

        ' The new DataSet replaces any earlier one, so each call starts with an empty PHIST.
        dsInPart = New DataSet
        dsInPart.Tables.Add(xTable)
        xColumn.Dispose()
    End Sub
    ''' <summary>
    ''' Copies the current PARTS record into a new PHIST row. The caller must have TINVENTORYTable
    ''' positioned on the part. Each date is written only when its flag is True; otherwise the cell
    ''' stays DBNull and shows blank in the grid.
    ''' </summary>
    Private Sub LoadPartsInActiveData(ByVal dInvDate As Date, ByVal lInv As Boolean, ByVal dPurchDate As Date, ByVal lPurch As Boolean)
        Dim xRow As DataRow
        xRow = dsInPart.Tables("PHIST").NewRow
        xRow("PARTNO") = DBFOpen.GetStrData(TINVENTORYTable, "PARTNO").ToString
        xRow("DESCRIPT") = DBFOpen.GetStrData(TINVENTORYTable, "DESCRIPT").ToString
        xRow("CATCODE") = DBFOpen.GetStrData(TINVENTORYTable, "CATCODE").ToString
        xRow("QTY") = DBFOpen.GetInt64Data(TINVENTORYTable, "QTY")
        xRow("COST") = DBFOpen.GetDoubleData(TINVENTORYTable, "COST")
        xRow("MAKE") = DBFOpen.GetStrData(TINVENTORYTable, "MAKE").ToString
        xRow("VENDOR") = DBFOpen.GetStrData(TINVENTORYTable, "VENDOR").ToString
        ' The flags keep stale values out of the row, because MarkInActive does not reset its date
        ' variables between parts.
        If lInv Then xRow("INVDATE") = dInvDate.Date
        If lPurch Then xRow("PURCHDATE") = dPurchDate.Date
        ' The Boolean is turned into text here, and the DataRow converts "True" or "False" back to
        ' Boolean for the column.
        xRow("ACTIVE") = DBFOpen.GetBooleanData(TINVENTORYTable, "ACTIVE").ToString
        xRow("SELECTED") = False
        dsInPart.Tables("PHIST").Rows.Add(xRow)
    End Sub

    ''' <summary>
    ''' dsInPart can still be Nothing if Proceed was never clicked. The PARTS table is always closed
    ''' here because Load opened it.
    ''' </summary>
    Private Sub PartsHist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If dsInPart IsNot Nothing Then dsInPart.Dispose()
        TINVENTORYTable.Close()
        TINVENTORYTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub PartsHist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'If Enter is pressed, move to the next line in the winform (tab forward)
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens PARTS for the life of the form. It also prefills the cutoff exactly 90 days back,
    ''' which is the smallest gap that BtnProceed_Click accepts.
    ''' </summary>
    Private Sub PartsHist_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TINVENTORYTable = DBFOpen.OpenOneFile("PARTS")
        ToolTip.SetToolTip(BtnProceed, "Load Inventory Items with No Sales or Purchases prior to Date Entered.")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Mark Inventory Items In-Active")
        ToolTip.SetToolTip(BtnInActive, "Mark Selected Inventory Items as In-Active")
        ToolTip.SetToolTip(ChkQty, "Select Only 0 (Zero) quantity Inventory Items only")
        ToolTip.SetToolTip(BtnSelectAll, "Click to check all as selected. If Selected then will removed the select check")
        ToolTip.SetToolTip(C1DInvDate, "Enter Sales or Purchase Date. Must be at least 90 days prior to today's date.")
        C1DInvDate.Value = DateAdd(DateInterval.Day, -90, Now.Date)
        ' Select-all and mark-inactive have no rows to act on until a load has filled the grid.
        BtnSelectAll.Enabled = False
        BtnInActive.Enabled = False
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a modal form, and that closing runs PartsHist_FormClosing.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProceed.Click
        If C1DInvDate.ValueIsDbNull = False Then
            ' DateDiff counts days from the entered date to today. A date 89 days back gives 89
            ' and is rejected, 90 days back gives 90 and is accepted, and a future date gives a
            ' negative count and is rejected.
            If DateDiff(DateInterval.Day, CDate(C1DInvDate.Value), Now.Date) < 90 Then
                MsgBox("Invalid Date Entered", MsgBoxStyle.Critical, "Date Validation")
            Else
                If MsgBox("Load Inventory Items set so you can select Items to Mark as In-Active?", MsgBoxStyle.YesNo, "Load Inventory Items to mark as In-Active") = MsgBoxResult.Yes Then
                    dsInPart = New DataSet
                    CreatePartsInActiveTable()
                    MarkInActive()
                    DbGPart.SetDataBinding(dsInPart, "PHIST", True)
                    ' FetchStyle makes the grid raise FetchCellStyle for the SELECTED column so
                    ' DbGPart_FetchCellStyle can set its locking.
                    DbGPart.Splits(0).DisplayColumns(10).FetchStyle = True
                    Dim vITEMS_Collection As New C1.Win.C1TrueDBGrid.ValueItemCollection
                    vITEMS_Collection.Add(New C1.Win.C1TrueDBGrid.ValueItem("True", "True"))
                    vITEMS_Collection.Add(New C1.Win.C1TrueDBGrid.ValueItem("False", "False"))
                    ' Translate together with CheckBox presentation shows the "True"/"False"
                    ' values of column 10 as a checkbox.
                    Me.DbGPart.Columns(10).ValueItems.Values = vITEMS_Collection
                    Me.DbGPart.Columns(10).ValueItems.Translate = True
                    Me.DbGPart.Columns(10).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                    BtnSelectAll.Enabled = True
                    BtnInActive.Enabled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks every PARTS record in part-number order and adds to PHIST each active one that is old
    ''' enough. A part qualifies on LastDate if that date is set, or on DateEnt if LastDate is null.
    ''' When ChkQty is checked, its quantity must also be 0. Qualifying parts are then checked
    ''' against INADJ "IN" receipts, and a receipt after the cutoff excludes the part.
    ''' </summary>
    Private Sub MarkInActive()
        Dim Dataset1 As DataSet
        Dim xSQL As String = ""
        Dim sPart As String
        Dim lPartOK As Boolean
        Dim lSaleOK As Boolean
        Dim lPurchOK As Boolean
        Dim lCheckPurch As Boolean
        Dim iQty As Long
        ' The checkbox is read once, so changing it during the scan has no effect until the next
        ' load.
        Dim lQtyOK As Boolean = ChkQty.Checked
        ' These two dates are shared across all parts and never reset. Only the lSaleOK and
        ' lPurchOK flags decide whether they reach a row.
        Dim dLastPur As Date = Now.Date
        Dim dLastSold As Date = Now.Date

        Dim xTableList As String = "PARTNO, DATEREC, TYPE"

        ' Proceed and Exit are disabled so the scan cannot be started again or the form closed
        ' while the PARTS cursor is moving.
        BtnProceed.Enabled = False
        BtnExit.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        LblMsg.Visible = True
        ' DoEvents lets the label paint before the long loop starts.
        Windows.Forms.Application.DoEvents()

        TINVENTORYTable.ActiveIndex = "PARTS_PARTNO"
        TINVENTORYTable.First()
        While Not TINVENTORYTable.EndOfTable
            ' Parts that are already inactive are skipped. This is why parts marked by
            ' BtnInActive_Click vanish from the reloaded grid.
            If DBFOpen.GetBooleanData(TINVENTORYTable, "Active") = True Then
                LblMsg.Text = "Processing: " & DBFOpen.GetStrData(TINVENTORYTable, "PartNo").ToString.Trim & "   Please wait....."
                LblMsg.Refresh()

                lCheckPurch = False
                lPartOK = False
                sPart = DBFOpen.GetStrData(TINVENTORYTable, "PartNo").ToString.Trim
                ' The part number is passed through SysFunc.FillInSpace at width 20, the same form
                ' BtnInActive_Click uses for its PARTS lookup, before it is used as the INADJ
                ' query parameter.
                sPart = SysFunc.FillInSpace(sPart.ToString, 20)
                iQty = DBFOpen.GetInt64Data(TINVENTORYTable, "Qty")
                lPurchOK = False
                lSaleOK = False

                ' A last-sale date sets both the sale flag and the part flag. A part with no
                ' LastDate can still qualify on its entry date, but with no sale date shown.
                If TINVENTORYTable.Get("LastDate").IsNull = False Then
                    If CDate(TINVENTORYTable.Get("LastDate").Value).Date <= CDate(C1DInvDate.Value).Date Then
                        dLastSold = CDate(TINVENTORYTable.Get("LastDate").Value).Date
                        If lQtyOK Then
                            If iQty = 0 Then
                                lSaleOK = True
                                lCheckPurch = True
                                lPartOK = True
                            End If
                        Else
                            lSaleOK = True
                            lCheckPurch = True
                            lPartOK = True
                        End If
                    End If
                Else
                    ' The entry date only lets a part reach the receipt check. It records no sale
                    ' date.
                    If TINVENTORYTable.Get("DateEnt").IsNull = False Then
                        If CDate(TINVENTORYTable.Get("DateEnt").Value).Date <= CDate(C1DInvDate.Value).Date Then
                            If lQtyOK Then
                                If iQty = 0 Then
                                    lCheckPurch = True
                                    lPartOK = True
                                End If
                            Else
                                lCheckPurch = True
                                lPartOK = True
                            End If
                        End If
                    End If
                End If

                If lCheckPurch Then
                    Dataset1 = New DataSet
                    ' Receipts come back in ascending DATEREC order, so in the loop below the
                    ' latest dated "IN" row decides the result.
                    xSQL = "SELECT " & xTableList.ToString & " FROM INADJ WHERE PARTNO = @PARTNO"
                    xSQL = xSQL.ToString & " ORDER BY DATEREC"
                    Dim pCnt As Integer
                    Try
                        Dim cmdmfg As New VistaDBDataAdapter
                        cmdmfg.SelectCommand = New VistaDBCommand(xSQL.ToString, SysVar.TConn)
                        cmdmfg.SelectCommand.Parameters.AddWithValue("@PARTNO", sPart.ToString)
                        cmdmfg.Fill(Dataset1, "INADJ")
                        cmdmfg.Dispose()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Part Receipts Database Connection - SQL Error")
                        ' After a failed query an empty INADJ table is added so the loop below
                        ' runs zero times. The part is then judged by its dates alone.
                        If Not Dataset1.Tables.Contains("INADJ") Then Dataset1.Tables.Add("INADJ")
                    End Try
                    For pCnt = 0 To Dataset1.Tables("INADJ").Rows.Count - 1
                        ' Only rows of type "IN" count, and under Option Compare Text the match
                        ' ignores case. Rows of other types and "IN" rows with no DATEREC change
                        ' nothing.
                        If Dataset1.Tables("INADJ").Rows(pCnt)("TYPE").ToString.Trim.ToUpper = "IN" Then
                            If VB.IsDBNull(Dataset1.Tables("INADJ").Rows(pCnt)("DATEREC")) = False Then
                                ' For example, with the cutoff 90 days back, receipts at 120 and
                                ' 30 days back first set both flags and then clear them, so the
                                ' part is excluded. A single receipt at 120 days back keeps the
                                ' part and records that date.
                                If CDate(Dataset1.Tables("INADJ").Rows(pCnt)("DATEREC")).Date <= CDate(C1DInvDate.Value).Date Then
                                    dLastPur = CDate(Dataset1.Tables("INADJ").Rows(pCnt)("DATEREC")).Date
                                    lPurchOK = True
                                    lPartOK = True
                                ElseIf CDate(Dataset1.Tables("INADJ").Rows(pCnt)("DATEREC")).Date > CDate(C1DInvDate.Value).Date Then
                                    lPartOK = False
                                    lPurchOK = False
                                End If
                            End If
                        End If
                    Next
                    Dataset1.Dispose()

                    ' lPartOK may still be True from the date checks when INADJ has no "IN" rows
                    ' for the part.
                    If lPartOK = True Then
                        LoadPartsInActiveData(dLastSold.Date, lSaleOK, dLastPur.Date, lPurchOK)
                    End If
                End If
            End If
            TINVENTORYTable.Next()
        End While
        LblMsg.Visible = False
        Cursor.Current = Cursors.Default
        BtnProceed.Enabled = True
        BtnExit.Enabled = True
    End Sub

    ''' <summary>
    ''' Flips each row's SELECTED value rather than setting them all, so checked rows become
    ''' unchecked and unchecked rows become checked.
    ''' </summary>
    Private Sub BtnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectAll.Click
        Dim zCnt As Integer
        If Me.DbGPart.Splits(0).Rows.Count > 0 Then
            For zCnt = 0 To Me.DbGPart.Splits(0).Rows.Count - 1
                If DbGPart.Item(zCnt, 10).ToString.Trim.ToUpper = "TRUE" Then
                    DbGPart.Item(zCnt, 10) = False
                Else
                    DbGPart.Item(zCnt, 10) = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' In column index 9 the displayed text is replaced by the 1-based row position. Row 0 shows
    ''' "1".
    ''' </summary>
    Private Sub DbGPart_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPart.FormatText
        If e.ColIndex = 9 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

    ''' <summary>
    ''' Locks every cell whose column is not named SELECTED, so only the checkbox can be edited.
    ''' </summary>
    Private Sub DbGPart_FetchCellStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs) Handles DbGPart.FetchCellStyle
        If e.Column.Name.ToString.Trim.ToUpper <> "SELECTED" Then
            e.CellStyle.Locked = True
        End If
    End Sub

    ''' <summary>
    ''' For each checked row, this finds the part in PARTS, locks the record, sets Active to False
    ''' and unlocks it. It then reloads the grid. Rows whose Find or lock fails stay active and show
    ''' up again after the reload.
    ''' </summary>
    Private Sub BtnInActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInActive.Click
        If MsgBox("Reverse can only be done One at time. Proceed and Mark Selected Inventory Items as In-Active?", MsgBoxStyle.YesNo, "Mark Selected Inventory Items as In-Active (NOT Current)") = MsgBoxResult.Yes Then
            BtnExit.Enabled = False
            BtnInActive.Enabled = False
            BtnSelectAll.Enabled = False
            BtnProceed.Enabled = False
            C1DInvDate.Enabled = False
            DbGPart.Enabled = False
            Cursor.Current = Cursors.WaitCursor

            LblMsg.Visible = True

            If Me.DbGPart.Splits(0).Rows.Count > 0 Then
                Dim zCnt As Integer
                Dim sPart As String
                For zCnt = 0 To Me.DbGPart.Splits(0).Rows.Count - 1
                    ' The grid value is compared as text, so both Boolean True and the string
                    ' "True" count as checked.
                    If DbGPart.Item(zCnt, 10).ToString.Trim.ToUpper = "TRUE" Then
                        ' The part number is uppercased before padding, so the index search uses
                        ' the uppercase form of the number shown in the grid.
                        sPart = DbGPart.Item(zCnt, 0).ToString.Trim.ToUpper
                        sPart = SysFunc.FillInSpace(sPart.ToString, 20)
                        ' Find positions TINVENTORYTable on the matching record through the
                        ' PARTS_PARTNO index. It is the current row that PutBoolean and Post then
                        ' change.
                        If TINVENTORYTable.Find("PARTNO:" & SysFunc.PrepareStr(sPart.ToString), "PARTS_PARTNO", False, False) Then
                            If DBFOpen.LockRecord(TINVENTORYTable, "Parts Inventory Record") = True Then
                                TINVENTORYTable.PutBoolean("Active", False)
                                TINVENTORYTable.Post()
                                ' The lock is released by the RowId of the row just posted, the
                                ' same row that LockRecord locked.
                                TINVENTORYTable.Unlock(TINVENTORYTable.CurrentRow.RowId)
                                LblMsg.Text = "Processing: " & sPart.ToString.Trim & "   Please wait....."
                                LblMsg.Refresh()
                            End If
                        End If
                    End If
                Next

                DbGPart.Enabled = True
                ' The reload runs only when the grid had rows. The same MarkInActive filter now
                ' drops the parts just marked inactive.
                dsInPart = New DataSet
                CreatePartsInActiveTable()
                MarkInActive()
                DbGPart.SetDataBinding(dsInPart, "PHIST", True)
                DbGPart.Splits(0).DisplayColumns(10).FetchStyle = True
                Dim vITEMS_Collection As New C1.Win.C1TrueDBGrid.ValueItemCollection
                vITEMS_Collection.Add(New C1.Win.C1TrueDBGrid.ValueItem("True", "True"))
                vITEMS_Collection.Add(New C1.Win.C1TrueDBGrid.ValueItem("False", "False"))
                Me.DbGPart.Columns(10).ValueItems.Values = vITEMS_Collection
                Me.DbGPart.Columns(10).ValueItems.Translate = True
                Me.DbGPart.Columns(10).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
            End If
            LblMsg.Visible = False
            BtnExit.Enabled = True
            BtnInActive.Enabled = True
            BtnSelectAll.Enabled = True
            BtnProceed.Enabled = True
            C1DInvDate.Enabled = True
            DbGPart.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub
End Class
