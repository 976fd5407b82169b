' Lists part-return headers from PARTRET in a grid, filtered by a start date and optionally by a
' vendor prefix or a return number, and opens the add, view, edit and print dialogs for the
' selected row. Every reload goes through OpenDatabases, and HighlightRec is usually called right
' after it to put the grid back on a given return number. Closing a return reads its PARTRDET
' lines and lowers PARTS quantities through UpRetPartTable. For each non-core line it writes a
' negative INADJ adjustment, and for each core line it draws down open COREADJ records. It may
' then raise a credit PAYABLE record through CreatePayable before setting RETSTATUS to CLOSED.
' Option Compare Text makes the string equality tests here, such as the cWhich and status checks,
' ignore case.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports VistaDB.DDA

Public Class FrmRetPart
    ''' <summary>
    ''' Set by a mouse-up over the grid's data area and read and cleared by the grid's DoubleClick,
    ''' so only a double-click on a data row moves focus to the Detail button.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Raised when a grid column is moved or resized; FormClosing asks whether to save the layout
    ''' only while it is True.
    ''' </summary>
    Dim lColChg As Boolean

    ''' <summary>
    ''' Opens the vendor lookup seeded with the current text and copies the chosen code back into
    ''' the search box only when the dialog returns OK.
    ''' </summary>
    Private Sub LookVendor()
        ' The selection comes back through SysVar.iStrData, so it is blanked first; a value left
        ' from an earlier lookup can then never be mistaken for this one.
        SysVar.iStrData = " "
        Dim drv As New LookVend(TxtSchVendor.Text.ToString)
        If drv.ShowDialog() = DialogResult.OK Then
            TxtSchVendor.Text = SysVar.iStrData.ToString
        End If
        drv.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's data from PARTRET. Rows are limited to RETURNDATE on or after
    ''' C1DRetDate, or 90 days before today when that control is empty. A non-blank cSearch adds one
    ''' filter chosen by cWhich, while a blank cSearch lists everything from the date on, ordered by
    ''' RETNUM, whatever cWhich says. That is why BtnBrowse, passing " " with "VENDOR", shows all
    ''' returns rather than a vendor list.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim dNow As Date = Now
        dNow = dNow.Date
        Dim dSetDate As Date = dNow.AddDays(-90)
        Dim nSearch As Long
        Dim cVendor, cStringSql As String
        Dim ds As New DataSet
        Cursor.Current = Cursors.WaitCursor

        ' cSearch is trimmed here, so a caller may pass the space-padded vendor code from
        ' validation and still get a plain prefix.
        cVendor = cSearch.ToString.Trim.ToUpper
        If C1DRetDate.ValueIsDbNull = False Then
            dSetDate = C1DRetDate.Value                             '********************************************************************** From this date forward
        End If

        ' SysFunc.RetDBFromDateFormatTime turns the date into the literal text placed between
        ' quotes in the WHERE clause.
        cStringSql = SysFunc.RetDBFromDateFormatTime(dSetDate.Date)
        cStringSql = "SELECT * FROM PARTRET WHERE RETURNDATE >= '" & cStringSql.ToString & "'"

        Try
            If cVendor.ToString.Trim.Length > 0 Then
                ' Vendor search is a prefix match: "AB" becomes "AB%" and matches every vendor
                ' code starting with AB, sorted by vendor.
                If cWhich = "VENDOR" Then
                    cVendor = cVendor.ToString.Trim & "%"
                    cStringSql = cStringSql.ToString & " AND (VENDOR Like " & SysFunc.PrepareStr(cVendor.ToString) & ") ORDER BY VENDOR"
                End If
                ' The number filtered on comes from C1NSchRetNum, not from cSearch; for this
                ' branch cSearch only has to be non-blank.
                If cWhich = "RETNUM" Then
                    nSearch = C1NSchRetNum.Value
                    cStringSql = cStringSql.ToString & " AND (RETNUM = " & nSearch & ") ORDER BY RETNUM"
                End If
            Else
                cStringSql = cStringSql.ToString & " ORDER BY RETNUM"
            End If

            ' A new DataSet is filled and bound on each call. Because Fill throws before
            ' SetDataBinding, a failed query leaves the grid showing its earlier rows, and the
            ' error appears in a message box.
            With New VistaDB.Provider.VistaDBDataAdapter
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cStringSql.ToString, SysVar.TConn)
                .Fill(ds, "PARTRET")
                DbGPartRet.SetDataBinding(ds, "PARTRET", True)
                .Dispose()
            End With
        Catch Excep As Exception
            MsgBox(Excep.Message, MsgBoxStyle.Critical, "Parts Returns Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Turns the action buttons off while a modal dialog or a close operation runs and back on
    ''' afterwards, so a second action cannot start on top of the first.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnAdd.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        BtnEdit.Enabled = lSet
        BtnClose.Enabled = lSet
        BtnDetail.Enabled = lSet
    End Sub

    ''' <summary>
    ''' The layout is written to PRETHEAD.TXT in the user data path before SysFunc.SaveGridLayOut is
    ''' called with the same name. FrmRetPart_Load reads this layout back, but only when
    ''' SysFunc.ExistGridLayout reports one.
    ''' </summary>
    Private Sub FrmRetPart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = vbYes Then
                DbGPartRet.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "PRETHEAD.TXT")
                SysFunc.SaveGridLayOut("PRETHEAD")
            End If
        End If
        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Enter anywhere on the form but the grid moves to the next control instead of
    ''' reaching it.
    ''' </summary>
    Private Sub FrmRetPart_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGPartRet.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets defaults before the first query. The date filter is set to 90 days back, the vendor box
    ''' is cleared and the number box is set to zero, so the opening OpenDatabases call lists every
    ''' return from that date on.
    ''' </summary>
    Private Sub FrmRetPart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtSchVendor, "Enter Vendor Code you are looking for.  Press F5 or Double Click to Browse vendor List.")
        ToolTip.SetToolTip(C1NSchRetNum, "Enter Parts Return Number you are looking for")
        ToolTip.SetToolTip(BtnAdd, "Create New Parts Return Number by Vendor.")
        ToolTip.SetToolTip(BtnDetail, "To Parts Return Detail Screen")
        ToolTip.SetToolTip(BtnEdit, "Edit Parts Return Header and Detail")
        ToolTip.SetToolTip(BtnPrint, "Print Highlighted Parts Return Request")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Parts Return Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Parts Return records")

        C1DRetDate.Value = Now.Date.AddDays(-90)
        lDClick = False
        lColChg = False

        If SysFunc.ExistGridLayout("PRETHEAD") = True Then
            DbGPartRet.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "PRETHEAD.txt")
        End If

        TxtSchVendor.CharacterCasing = CharacterCasing.Upper
        TxtSchVendor.Clear()
        C1NSchRetNum.Value = 0
        OpenDatabases(" ", "RETNUM")
        ' The filter bar is switched on only after the first data binding, and
        ' SysFunc.SetFilterEscapeChar is then applied to the same grid.
        DbGPartRet.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGPartRet)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Needs write access to parts maintenance. SysVar.iRetNum is set to 0 before the add dialog
    ''' opens, and after OK its current value is what HighlightRec looks for in the reloaded list.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        SysVar.iRetNum = 0
        BtnSet(False)

        Dim drv As New FrmRetPartDet(0, True, "ADD")
        If drv.ShowDialog(Me) = DialogResult.OK Then
            ' Clearing the number box keeps the reload unfiltered, so the new return appears among
            ' all the others.
            C1NSchRetNum.Value = 0
            OpenDatabases(" ", "RETNUM")
            HighlightRec(SysVar.iRetNum)
        End If
        drv.Dispose()

        BtnSet(True)
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ", "VENDOR")
    End Sub

    ''' <summary>
    ''' View needs write or view access. The return number is taken from column 0 of the bookmarked
    ''' row; Bookmark below 0 means no row is current, and nothing happens then.
    ''' </summary>
    Private Sub BtnDetail_Click(sender As Object, e As EventArgs) Handles BtnDetail.Click
        Dim nSelNum As Long
        If DbGPartRet.Bookmark < 0 Then
            Exit Sub
        End If
        If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then
            Exit Sub
        End If
        nSelNum = Val(DbGPartRet.Item(DbGPartRet.Bookmark, 0).ToString)
        BtnSet(False)

        Dim drv As New FrmRetPartDet(nSelNum, False, "VIEW")
        ' Only an OK result reloads the grid and moves back to the viewed return; any other result
        ' leaves the grid as it was.
        If drv.ShowDialog(Me) = DialogResult.OK Then
            OpenDatabases(" ", "RETNUM")
            HighlightRec(nSelNum)
        End If
        drv.Dispose()

        BtnSet(True)
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same row and access checks as View and passes the bookmarked return number to the
    ''' print dialog. The grid is not reloaded afterwards.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If DbGPartRet.Bookmark < 0 Then
            Exit Sub
        End If
        If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then
            Exit Sub
        End If
        Dim nSelNum As Long = Val(Str(DbGPartRet.Item(DbGPartRet.Bookmark, 0)))
        BtnSet(False)

        Dim hnd As New PrCoreRet(nSelNum)
        hnd.ShowDialog(Me)
        hnd.Dispose()

        BtnSet(True)
    End Sub

    ''' <summary>
    ''' Both column handlers only mark the layout as changed; nothing is saved until the form
    ''' closes.
    ''' </summary>
    Private Sub DbGPartRet_ColMove(sender As Object, e As ColMoveEventArgs) Handles DbGPartRet.ColMove
        lColChg = True
    End Sub

    Private Sub DbGPartRet_ColResize(sender As Object, e As ColResizeEventArgs) Handles DbGPartRet.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' Focus moves to the Detail button but the button is not clicked. The flag is cleared whatever
    ''' happens, so the next double-click needs a new mouse-up over data.
    ''' </summary>
    Private Sub DbGPartRet_DoubleClick(sender As Object, e As EventArgs) Handles DbGPartRet.DoubleClick
        If lDClick = True Then
            BtnDetail.Focus()
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' Enter inside the grid opens the detail view of the current row; the form-level Enter handler
    ''' leaves the grid alone, so this handler receives the key.
    ''' </summary>
    Private Sub DbGPartRet_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGPartRet.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnDetail_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' PointAt classifies the release point. Only AtDataArea arms the double-click, so headers, the
    ''' filter bar and empty space disarm it.
    ''' </summary>
    Private Sub DbGPartRet_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGPartRet.MouseUp
        If DbGPartRet.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
            Exit Sub
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' Searches the grid rows in a circle, starting after the current row, for the first row whose
    ''' column 0 equals nCode. With 5 rows and the current row at 3, it checks rows 4, 0, 1 and 2,
    ''' then stops back at 3. When no row matches, nNext ends equal to nStart, so the current row
    ''' stays where it was; a match on the current row itself also leaves it there.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nStart As Integer
        Dim nCheck As Long
        Dim nNext As Integer
        Dim nTot As Integer

        nTot = DbGPartRet.Splits(0).Rows.Count
        ' With no rows, the modulo below would divide by zero, so the search stops here.
        If nTot = 0 Then Exit Sub
        nStart = DbGPartRet.Row
        nNext = (nStart + 1) Mod nTot

        While nNext <> nStart
            nCheck = Val(DbGPartRet.Item(nNext, 0))
            If nCheck = nCode Then
                Exit While
            End If
            nNext = (nNext + 1) Mod nTot
        End While
        DbGPartRet.Row = nNext
    End Sub

    Private Sub TxtSchVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtSchVendor.DoubleClick
        LookVendor()
    End Sub

    ''' <summary>
    ''' F5 opens the same vendor lookup as a double-click; Handled stops the key going further.
    ''' </summary>
    Private Sub TxtSchVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSchVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' An empty box does nothing. Otherwise the code passes through SysFunc.FillInSpace with width
    ''' 20 and is looked up in VENDOR for its NAME. A non-blank name is shown in LblVendor and
    ''' filters the grid by that vendor prefix. A blank name shows an error and clears the box, and
    ''' focus is still allowed to leave because e.Cancel is never set.
    ''' </summary>
    Private Sub TxtSchVendor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchVendor.Validating
        Dim cAnswer As String
        Dim cVendor As String

        cAnswer = TxtSchVendor.Text.ToString.Trim.ToUpper
        LblVendor.ResetText()
        If cAnswer.ToString.Length > 0 Then
            cAnswer = SysFunc.FillInSpace(cAnswer.ToString, 20)
            cVendor = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cAnswer.ToString, "NAME", "").ToString.Trim
            If cVendor.ToString.Trim.Length > 0 Then
                LblVendor.Text = cVendor.ToString.Trim
                ' Clearing the number box keeps the two searches exclusive, just as
                ' C1NSchRetNum_Validating clears the vendor box.
                C1NSchRetNum.Value = 0
                OpenDatabases(cAnswer.ToString, "VENDOR")
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtSchVendor.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a number above zero reloads. The literal "RETNUM" passed as cSearch just makes the
    ''' search text non-blank so that OpenDatabases takes the number branch and reads C1NSchRetNum
    ''' itself.
    ''' </summary>
    Private Sub C1NSchRetNum_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NSchRetNum.Validating
        If CLng(C1NSchRetNum.Value) > 0 Then
            TxtSchVendor.Clear()
            OpenDatabases("RETNUM", "RETNUM")
        End If
    End Sub

    ''' <summary>
    ''' Needs write access. The status is read from PARTRET at the moment of the click, not from the
    ''' grid, so a return closed since the last reload is still refused; the comparison ignores
    ''' case.
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        If DbGPartRet.Bookmark < 0 Then
            Exit Sub
        End If
        If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        Dim nSelNum As Long = Val(DbGPartRet.Item(DbGPartRet.Bookmark, 0).ToString)
        Dim cStatus As String = DBFOpen.ReturnNameOrDecription64("PARTRET", "RETNUM", nSelNum, "RETSTATUS", "").ToString.Trim

        If cStatus.ToString = "CLOSED" Then
            MsgBox("Part Return already CLOSED!", MsgBoxStyle.Information, "Close Part Returns Number")
            Exit Sub
        End If
        If MsgBox("Close Selected Part Return Number?", MsgBoxStyle.YesNo, "Close Part Returns Number") <> vbYes Then
            Exit Sub
        End If

        BtnSet(False)
        ClosePartReturns(nSelNum)
        BtnSet(True)
    End Sub

    ''' <summary>
    ''' Runs the whole close in this order: open INADJ and COREADJ, read all detail lines, update
    ''' inventory per line, close both tables, possibly create the payable, then mark the header
    ''' CLOSED. Each step posts its own records, so a cancel on the final status update leaves the
    ''' earlier inventory, adjustment and payable changes in place. The status retry loop goes on
    ''' until the update succeeds or the user cancels.
    ''' </summary>
    Private Sub ClosePartReturns(ByVal nRetNum As Long)
        Dim cPartNo, cVendor As String
        Dim cPayVendor As String = ""
        Dim nQty As Long
        Dim lopen As Boolean
        Dim lTrue As Boolean
        Dim lCore As Boolean
        Dim idx As Integer
        Dim nTotal As Double
        Dim nBookId As Long                                             '********************************************************************** Inventory Book Transaction record number
        Dim nPartOnHand As Long
        Dim nCoreQtyOut As Long
        Dim nCost As Double
        Dim tbInAdj As IVistaDBTable                                    '********************************************************************** Inventory Adjustment file
        Dim tbCoreAdj As IVistaDBTable                                  '********************************************************************** Inventory Adjustment file
        ' nTotal adds up the TOTAL of every detail line, core lines included, and decides together
        ' with cPayVendor whether a payable is written.
        idx = 0
        nTotal = 0

        ' Both adjustment tables are opened before the detail read, so the cancel path of the
        ' retry loop below has to close and dispose them before leaving.
        tbInAdj = DBFOpen.OpenOneFile("INADJ")                          '********************************************************************** Inventory Adjustment file
        tbCoreAdj = DBFOpen.OpenOneFile("COREADJ")
        lopen = True

        Dim ds As New DataSet
        Dim cStringSql As String = "SELECT * FROM PARTRDET WHERE RETNUM = " & nRetNum
        ' Repeats the detail read until Fill succeeds or the user cancels; each failure shows the
        ' error and, on Retry, tries again.
        While lopen = True
            Try
                With New VistaDB.Provider.VistaDBDataAdapter
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cStringSql.ToString, SysVar.TConn)
                    .Fill(ds, "PARTRDET")
                    lopen = False
                    .Dispose()
                End With
            Catch Excep As Exception
                If MsgBox(Excep.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Returns Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    tbInAdj.Close()
                    tbInAdj.Dispose()
                    tbCoreAdj.Close()
                    tbCoreAdj.Dispose()
                    Exit Sub
                End If
            End Try
        End While

        With ds.Tables("PARTRDET")
            For idx = 0 To .Rows.Count - 1
                ' Every line updates PARTS first, through UpRetPartTable. After that, the core
                ' flag selects either an INADJ record or COREADJ draw-down.
                lCore = .Rows(idx)("COREPART")                          '********************************************************************** Core Part or not
                nTotal += .Rows(idx)("TOTAL")
                nQty = .Rows(idx)("QTY")
                UpRetPartTable(.Rows(idx)("PARTNO").ToString, nQty, lCore)  '********************************************************************** Update Parts Quantity on hand and on order

                If lCore = False Then
                    ' The payable vendor is taken from non-core lines only, and the last non-blank
                    ' one wins. A return made up only of core lines therefore never produces a
                    ' payable.
                    If .Rows(idx)("VENDOR").ToString.Trim.Length > 0 Then
                        cPayVendor = .Rows(idx)("VENDOR").ToString.Trim.ToUpper
                    End If

                    nCost = GetPartPrice(.Rows(idx)("PARTNO").ToString.Trim)
                    ' SysFunc.ReturnNextInt64Id supplies the new ADJID just before the insert.
                    nBookId = SysFunc.ReturnNextInt64Id("INADJ", "ADJID")
                    tbInAdj.Insert()                                    '********************************************************************** Inventory Adjustment file insert
                    tbInAdj.PutInt64("AdjId", nBookId)
                    tbInAdj.PutString("PartNo", .Rows(idx)("PARTNO").ToString.Trim)
                    tbInAdj.PutString("Vendor", .Rows(idx)("VENDOR").ToString.Trim.ToUpper)
                    tbInAdj.PutDouble("Price", nCost)
                    tbInAdj.PutInt64("PoNum", .Rows(idx)("PONUM"))
                    tbInAdj.PutString("Notes", "Part Returned - Return Number: " & Str(nRetNum).ToString.TrimStart)
                    tbInAdj.PutString("Type", "ADJ")
                    ' The adjustment quantity is negated, so returning 3 units posts Qty -3. Price
                    ' holds the current PARTS price, and Cost holds the price stored on the return
                    ' line.
                    tbInAdj.PutInt64("Qty", .Rows(idx)("QTY") * -1)
                    tbInAdj.PutDouble("Cost", .Rows(idx)("PRICE"))
                    tbInAdj.PutInt64("PoDetId", 0)
                    ' The receipt date is the line's RETDATE, or today when that column is null.
                    If IsDBNull(.Rows(idx)("RETDATE")) = False Then     '********************************************************************** Part Return Date
                        tbInAdj.PutDateTime("DateRec", .Rows(idx)("RETDATE"))
                    Else
                        tbInAdj.PutDateTime("DateRec", Now.Date)
                    End If
                    tbInAdj.PutString("PayableInvoice", "")
                    tbInAdj.PutBoolean("PayablePosted", True)
                    tbInAdj.PutBoolean("PayInvBlank", True)
                    tbInAdj.PutString("UserId", SysVar.iUserId.ToString.Trim)
                    tbInAdj.PutDateTime("ChgDate", Now)
                    tbInAdj.Post()
                    tbInAdj.Unlock(tbInAdj.CurrentRow.RowId)
                Else
                    ' Both keys pass through FillInSpace with width 20 before being used in the
                    ' COREADJ index search.
                    cPartNo = .Rows(idx)("PARTNO").ToString.Trim
                    cVendor = .Rows(idx)("VENDOR").ToString.Trim.ToUpper
                    cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
                    cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
                    nQty = .Rows(idx)("QTY")                                    '********************************************************************** Minus this Core Returned amount

                    ' The loop draws the returned core quantity from open COREADJ records for this
                    ' vendor and part. The search asks for COMPLETE False, so a record marked
                    ' complete is skipped on the next pass and the next open one is found.
                    tbCoreAdj.ActiveIndex = "COREADJ_VENDOR"
                    lTrue = True
                    While lTrue = True
                        If tbCoreAdj.Find("VENDOR:" & SysFunc.PrepareStr(cVendor.ToString) & ";" & "COMPLETE:False" & ";" & "PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "COREADJ_VENDOR", False, False) Then
                            ' If the lock fails, the loop stops, as the same record would be found
                            ' again.
                            If DBFOpen.LockRecord(tbCoreAdj, "Parts / Core Returns Request record") Then
                                nPartOnHand = DBFOpen.GetInt64Data(tbCoreAdj, "QtyIn")
                                nCoreQtyOut = DBFOpen.GetInt64Data(tbCoreAdj, "QTYOUT")
                                ' Example: returning 5 against a first record with QtyIn 3 takes
                                ' the else branch. nQty becomes 2, that record gets QtyIn 0,
                                ' QtyOut equal to its QTY and Complete True. The next open record,
                                ' with QtyIn 4, then becomes QtyIn 2 with QtyOut raised by 2, and
                                ' the loop stops.
                                If nPartOnHand > nQty Then
                                    tbCoreAdj.PutInt64("QtyIn", nPartOnHand - nQty)
                                    tbCoreAdj.PutInt64("QtyOut", nCoreQtyOut + nQty)     '**************************************************** Amount Returned
                                    lTrue = False
                                Else
                                    ' When QtyIn equals the quantity left, this branch also runs:
                                    ' the record is completed and the search goes on with nQty at
                                    ' zero.
                                    nQty = nQty - nPartOnHand
                                    nCoreQtyOut = DBFOpen.GetInt64Data(tbCoreAdj, "QTY")
                                    tbCoreAdj.PutInt64("QtyIn", 0)
                                    tbCoreAdj.PutInt64("QtyOut", nCoreQtyOut)                    '********************************* Amount Returned
                                    tbCoreAdj.PutBoolean("Complete", True)
                                End If
                                tbCoreAdj.Post()
                                tbCoreAdj.Unlock(tbCoreAdj.CurrentRow.RowId)
                            Else
                                lTrue = False
                            End If
                        Else
                            lTrue = False
                        End If
                        If lTrue = False Then
                            Exit While
                        End If
                    End While
                End If
            Next
        End With
        ds.Dispose()

        tbInAdj.Close()
        tbInAdj.Dispose()
        tbCoreAdj.Close()
        tbCoreAdj.Dispose()

        ' A payable is written only when the lines total more than zero and a non-core line named
        ' a vendor. The tables were already closed above, so CreatePayable opens its own.
        If nTotal > 0 And cPayVendor.ToString.Trim.Length > 0 Then
            CreatePayable(nTotal, nRetNum, cPayVendor.ToString)
        End If
        Cursor.Current = Cursors.Hand

        lopen = True
        While lopen = True
            Try
                With New VistaDB.Provider.VistaDBDataAdapter
                    ' Only the header status changes here; the detail rows are left as they are.
                    .UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTRET SET RETSTATUS = 'CLOSED' WHERE RETNUM = " & nRetNum, SysVar.TConn)
                    .UpdateCommand.ExecuteNonQuery()
                    lopen = False
                    .Dispose()
                End With
            Catch Excep As Exception
                If MsgBox(Excep.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Part Returns Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End Try
        End While

        ' Reloads the unfiltered list and moves back to the return just closed before showing the
        ' confirmation.
        Cursor.Current = Cursors.Default
        OpenDatabases(" ", "RETNUM")
        HighlightRec(nRetNum)
        MsgBox("Part Return Number Closed", MsgBoxStyle.Information, "Close Part Returns Number")
    End Sub

    ''' <summary>
    ''' Returns the PRICE column of PARTS for the part, or 0 when the part number is blank. The
    ''' number is passed through FillInSpace with width 20 first, matching the width used for the
    ''' other part lookups in this file.
    ''' </summary>
    Private Function GetPartPrice(ByVal cPartNo As String) As Double
        GetPartPrice = 0
        cPartNo = cPartNo.ToString.Trim
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        If cPartNo.ToString.Trim.Length > 0 Then
            GetPartPrice = DBFOpen.ReturnDoubleFromStringSch("PARTS", "PARTNO", cPartNo.ToString, "PRICE")
        End If
    End Function

    ''' <summary>
    ''' Takes the returned quantity off stock and adds it to the out column. For example, returning
    ''' 3 of a part with QTY 10 and QTYOUT 2 leaves 7 and 5. Core lines change COREQTY and
    ''' COREQTYOUT instead. A blank part number changes nothing.
    ''' </summary>
    Private Sub UpRetPartTable(ByVal cPartNo As String, ByVal nQty As Long, ByVal lCore As Boolean)
        cPartNo = cPartNo.ToString.Trim
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        If cPartNo.ToString.Trim.Length = 0 Then
            Exit Sub
        End If
        Cursor.Current = Cursors.Hand

        Try
            If lCore = False Then
                With New VistaDB.Provider.VistaDBDataAdapter
                    .UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET QTY = QTY - " & nQty & ", QTYOUT = QTYOUT + " & nQty & " WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString), SysVar.TConn)
                    .UpdateCommand.ExecuteNonQuery()
                    .Dispose()
                End With
            Else
                With New VistaDB.Provider.VistaDBDataAdapter
                    .UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET COREQTY = COREQTY - " & nQty & ", COREQTYOUT = COREQTYOUT + " & nQty & " WHERE PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString), SysVar.TConn)
                    .UpdateCommand.ExecuteNonQuery()
                    .Dispose()
                End With
            End If
        Catch Excep As Exception
            MsgBox(Excep.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
        End Try

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes one PAYABLE record as a credit: every money field is stored negated. The vendor's
    ''' CHGGST and CHGPST flags decide whether each tax is charged; if the vendor query fails or
    ''' finds no row, both stay False and no tax is added.
    ''' </summary>
    Private Sub CreatePayable(ByVal nDoll As Double, ByVal nRetNum As Long, ByVal cVendor As String)
        Dim lGst As Boolean
        Dim lPst As Boolean
        Dim nGst As Double
        Dim nPst As Double
        Dim nPayId As Long
        Dim tdb As IVistaDBTable
        Dim nTotal As Double
        Dim nItem As Integer

        If cVendor.ToString.Length > 0 Then
            cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
            Dim ds As New DataSet
            Dim cStringSql As String = "VENDOR, CHGGST, CHGPST"
            cStringSql = "SELECT " & cStringSql.ToString & " FROM VENDOR WHERE VENDOR = " & SysFunc.PrepareStr(cVendor.ToString)
            Try
                With New VistaDB.Provider.VistaDBDataAdapter
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cStringSql.ToString, SysVar.TConn)
                    .Fill(ds, "VENDOR")
                    .Dispose()
                End With
            Catch Excep As Exception
                MsgBox(Excep.Message, MsgBoxStyle.Critical, "Vendor Database Connection - SQL Error")
                ' Adding an empty VENDOR table lets the loop below run zero times instead of
                ' failing on a missing table.
                If Not ds.Tables.Contains("VENDOR") Then ds.Tables.Add("VENDOR")
            End Try

            With ds.Tables("VENDOR")
                ' If more than one vendor row matched, the flags of the last row are used.
                For nItem = 0 To .Rows.Count - 1
                    lGst = .Rows(nItem)("CHGGST")
                    lPst = .Rows(nItem)("CHGPST")
                Next
            End With
            ds.Dispose()
        End If

        ' Example: nDoll 19.999 rounds to 20.00; with the GST flag set and a factor of 0.05, nGst
        ' is 1.00 and nTotal 21.00. The record then holds Amount -20.00 and SubTot, Total and
        ' Outstand -21.00.
        nDoll = Math.Round(nDoll, 2)                                    '********************************************************************** Round off to 2 decimals
        If lGst = True Then
            nGst = nDoll * SysFunc.GetGSTPercent(Now.Date)               '********************************************************************** GST - Percentage
            nGst = Math.Round(nGst, 2)
        End If
        If lPst = True Then
            nPst = nDoll * SysFunc.GetPSTPercent(Now.Date)               '********************************************************************** PST - Percentage
            nPst = Math.Round(nPst, 2)
        End If
        nTotal = nDoll + nGst + nPst                                     '********************************************************************** Total Invoice Amount
        nTotal = Math.Round(nTotal, 2)                                   '********************************************************************** Round off to 2 decimals

        tdb = DBFOpen.OpenOneFile("PAYABLE")
        ' SysFunc.ReturnNextInt64Id supplies the new PAYID just before the insert.
        nPayId = SysFunc.ReturnNextInt64Id("PAYABLE", "PAYID")
        tdb.Insert()
        tdb.PutInt64("PayId", nPayId)                                       '********************************************************************** Put Payable Record Payment ID
        tdb.PutInt64("PoNum", 0)                                    '********************************************************************** Putting Current Purchase Order Number
        tdb.PutString("Status", "DUE")                              '********************************************************************** Account Status
        ' Str puts a leading space before positive numbers, and Trim removes it, so return 42
        ' gives invoice number RET42.
        tdb.PutString("InvoiceNum", "RET" & Str(nRetNum).ToString.Trim)           '********************************************************************** Vendor Invoice Number
        tdb.PutString("Vendor", cVendor.ToString.Trim)              '********************************************************************** Vendor Number
        tdb.PutString("Descript", "Part Return Number: " & Str(nRetNum).ToString.Trim)       '********************************************************************** Description
        tdb.PutDouble("Amount", nDoll * -1)                     '********************************************************************** Invoice Amount
        tdb.PutDouble("SubTot", nTotal * -1)                        '********************************************************************** Sub-Total
        tdb.PutDouble("Freight", 0)                             '********************************************************************** Freight Amount
        tdb.PutDouble("Total", nTotal * -1)             '********************************************************************** Total Invoice Dolar Amount
        tdb.PutDouble("Gst", nGst * -1)                                 '********************************************************************** GST Amount
        tdb.PutDouble("Pst", nPst * -1)                                 '********************************************************************** PST Amount
        tdb.PutDouble("OtherAmt", 0)                                '********************************************************************** Other Amount
        tdb.PutDouble("Outstand", nTotal * -1)                      '********************************************************************** Invoice Outstanding Amount
        tdb.PutBoolean("ChgPst", lPst)              '********************************************************************** Charge PST
        tdb.PutBoolean("ChgGst", lGst)              '********************************************************************** Charge GST
        tdb.PutBoolean("CalcTax", False)             '********************************************************************** Calculate Tax
        tdb.PutString("ApCode", " ")
        tdb.PutDateTime("InvDate", Now.Date)                '********************************************************************** Vendor Invoice Date
        ' Dated today and due 30 days later.
        tdb.PutDateTime("DueDate", DateAdd(DateInterval.Day, 30, Now.Date)) '********************************************************************** Vendor Invoice Due Date
        tdb.Post()
        tdb.Unlock(tdb.CurrentRow.RowId)
        tdb.Close()
        tdb.Dispose()
    End Sub


    ''' <summary>
    ''' Works like View but opens the detail form in EDIT mode. Column 0 is assigned straight to a
    ''' Long here, while View converts it with Val.
    ''' </summary>
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        Dim nSelNum As Long
        If DbGPartRet.Bookmark < 0 Then
            Exit Sub
        End If
        If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then
            Exit Sub
        End If
        nSelNum = DbGPartRet.Item(DbGPartRet.Bookmark, 0)
        BtnSet(False)

        Dim drv As New FrmRetPartDet(nSelNum, False, "EDIT")
        If drv.ShowDialog(Me) = DialogResult.OK Then
            OpenDatabases(" ", "RETNUM")
            HighlightRec(nSelNum)
        End If
        drv.Dispose()

        BtnSet(True)
    End Sub

    ''' <summary>
    ''' Any edit of the start date reloads the unfiltered list from the new date on; the vendor and
    ''' number boxes are not applied.
    ''' </summary>
    Private Sub C1DRetDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1DRetDate.Validating
        OpenDatabases(" ", "RETNUM")
    End Sub

End Class
