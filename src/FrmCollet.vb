' Maintains the collection-letter records of one customer: a grid bound to a DataSet of that
' customer's COLLET rows, plus date and balance editors filled from a separately opened table
' handle. Each grid row change copies the row's COLLNUM into nCollNum, and LoadCollLetterRec looks
' that key up through the table handle, so nCollNum keeps grid and editors in step. Add and Edit
' enter edit mode through BtnSet(True). Save writes through the table handle, re-queries the grid
' and re-selects the saved row, while Cancel reloads the record and leaves edit mode. The three
' letter buttons open FrmCeFile for the selected record with letter number 1, 2 or 3.
Imports VistaDB.DDA

Public Class FrmCollet
	''' <summary>
	''' Set by MouseUp only when the pointer is over grid data, so a double click on headers or
	''' other grid areas does not start an edit; cleared after each double click.
	''' </summary>
	Private lDClick As Boolean
	Private cCust As String
	Private dsColl As DataSet
	''' <summary>
	''' COLLNUM of the record shown in the editors; set to 0 whenever the grid has no current row.
	''' </summary>
	Private nCollNum As Int64
	''' <summary>
	''' When True, LoadCollLetterRec fills defaults instead of reading the table, and BtnSave
	''' inserts a row instead of updating one.
	''' </summary>
	Private lNewRec As Boolean
	''' <summary>
	''' Opened in Load and closed in FormClosing; used for every lookup and write, apart from the
	''' DataSet the grid displays.
	''' </summary>
	Private TCOLLECTTable As IVistaDBTable

	Public Sub New(ByVal cC As String)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		' Trimmed here; Load later pads the id to 20 characters before it is used in queries.
		cCust = cC.ToString.Trim
	End Sub

	Private Sub OpenDatabases()
		Dim lCont As Boolean, iCommand As VistaDB.Provider.VistaDBCommand, cFields As String
		Dim dAdapter As VistaDB.Provider.VistaDBDataAdapter

		lCont = True
		cFields = "CUST_ID, FIRSTLETTERDATE, SECONDLETTERDATE, THIRDLETTERDATE, COLLNUM, OUTSTANDING"
		' The whole load is repeated after each error message while Retry is chosen, and ends when
		' the fill and binding succeed or Cancel is chosen.
		While lCont
			Try
				dAdapter = New VistaDB.Provider.VistaDBDataAdapter
				' Column index 4 used throughout the form is COLLNUM, the fifth name in cFields;
				' the padded customer id goes through SysFunc.PrepareStr before being joined into
				' the SQL.
				iCommand = New VistaDB.Provider.VistaDBCommand("SELECT " & cFields.ToString &
								" FROM COLLET Where CUST_ID = " & SysFunc.PrepareStr(cCust.ToString) & " ORDER BY COLLNUM", SysVar.TConn)
				dAdapter.SelectCommand = iCommand
				With dAdapter
					dsColl = New DataSet
					.Fill(dsColl, "COLLET")
					DbGColl.SetDataBinding(dsColl, "COLLET", True)
					' A negative Bookmark means the fill returned no rows, so key 0 is loaded
					' instead of reading a grid cell.
					If DbGColl.Bookmark < 0 Then
						nCollNum = 0
						LoadCollLetterRec()
					Else
						nCollNum = Val(DbGColl(DbGColl.Bookmark, 4))
						LoadCollLetterRec()
					End If
					lCont = False
					.Dispose()
				End With
			Catch exSQL As Exception
				If MsgBox(exSQL.Message & " " & exSQL.StackTrace, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel,
					   "ICollection Letter Database Connection - SQL Error") <> MsgBoxResult.Retry Then
					lCont = False
				End If
			End Try
		End While
	End Sub

	Private Sub LoadCollLetterRec()
		' New record defaults: first letter today, later letters empty, outstanding amount taken
		' from the customer's current balance.
		If lNewRec Then
			Cursor.Current = Cursors.WaitCursor
			C1DFirstLetterDate.Value = Now.Date
			C1DSecondLetterDate.ValueIsDbNull = True
			C1DThirdLetterDate.ValueIsDbNull = True
			C1NOutStanding.Value = SysFunc.GetCustomerBalance(cCust.ToString)
			Cursor.Current = Cursors.Default
		Else
			' The key is built as text, e.g. nCollNum 12 searches "COLLNUM:12" on index
			' COLLET_COLLNUM; a hit positions the handle so the Get calls below read that row, a
			' miss clears all four editors.
			If TCOLLECTTable.Find("COLLNUM:" & nCollNum, "COLLET_COLLNUM", False, False) Then
				C1NOutStanding.Value = DBFOpen.GetDoubleData(TCOLLECTTable, "Outstanding")
				If TCOLLECTTable.Get("FirstLetterDate").IsNull Then
					C1DFirstLetterDate.ValueIsDbNull = True
				Else
					C1DFirstLetterDate.Value = TCOLLECTTable.Get("FirstLetterDate").Value
				End If
				If TCOLLECTTable.Get("SecondLetterDate").IsNull Then
					C1DSecondLetterDate.ValueIsDbNull = True
				Else
					C1DSecondLetterDate.Value = TCOLLECTTable.Get("SecondLetterDate").Value
				End If
				If TCOLLECTTable.Get("ThirdLetterDate").IsNull Then
					C1DThirdLetterDate.ValueIsDbNull = True
				Else
					C1DThirdLetterDate.Value = TCOLLECTTable.Get("ThirdLetterDate").Value
				End If
			Else
				C1NOutStanding.Value = 0
				C1DFirstLetterDate.ValueIsDbNull = True
				C1DSecondLetterDate.ValueIsDbNull = True
				C1DThirdLetterDate.ValueIsDbNull = True
			End If
		End If
	End Sub

	''' <summary>
	''' True means edit mode: grid and action buttons are disabled so the selection, and with it
	''' nCollNum, cannot change mid-edit, while Save/Cancel appear and the date editors open. The
	''' outstanding editor is not toggled here.
	''' </summary>
	Private Sub BtnSet(lSet As Boolean)
		BtnEdit.Enabled = Not (lSet)
		BtnAdd.Enabled = Not (lSet)
		BtnDel.Enabled = Not (lSet)
		BtnFirst.Enabled = Not (lSet)
		BtnSecond.Enabled = Not (lSet)
		BtnThird.Enabled = Not (lSet)
		DbGColl.Enabled = Not (lSet)

		BtnSave.Visible = lSet
		BtnCancel.Visible = lSet
		C1DFirstLetterDate.Enabled = lSet
		C1DSecondLetterDate.Enabled = lSet
		C1DThirdLetterDate.Enabled = lSet
	End Sub

	''' <summary>
	''' Releases the grid, DataSet and table handle opened during Load.
	''' </summary>
	Private Sub FrmCollet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		DbGColl.Dispose()
		lDClick = False
		cCust = Nothing
		dsColl.Dispose()
		lNewRec = False
		nCollNum = 0
		TCOLLECTTable.Close()
		TCOLLECTTable.Dispose()
		GC.Collect()
	End Sub

	''' <summary>
	''' Enter acts as Tab for the whole form except the collection grid, which works because KeyPreview is on.
	''' </summary>
	Private Sub FrmCollet_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.Enter AndAlso Not DbGColl.ContainsFocus Then
			SendKeys.Send("{Tab}")
			e.SuppressKeyPress = True
			e.Handled = True
		End If
	End Sub

	Private Sub FrmCollet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		TCOLLECTTable = DBFOpen.OpenOneFile("COLLET")

		ToolTip.SetToolTip(C1DFirstLetterDate, "Enter Date First Letter Sent.")
		ToolTip.SetToolTip(C1DSecondLetterDate, "Enter Date Second Letter Sent.")
		ToolTip.SetToolTip(C1DThirdLetterDate, "Enter Date Third and Final Letter Sent.")
		ToolTip.SetToolTip(BtnAdd, "Add New Collection Record")
		ToolTip.SetToolTip(BtnFirst, "Preview / Edit First Letter")
		ToolTip.SetToolTip(BtnSecond, "Preview / Edit Second Letter")
		ToolTip.SetToolTip(BtnThird, "Preview / Edit Third Letter")
		ToolTip.SetToolTip(BtnEdit, "Edit Selected Collection Record")
		ToolTip.SetToolTip(BtnDel, "Delete Selected Collection Record. Letters attached to this Record will be deleted.")
		ToolTip.SetToolTip(BtnExit, "Close and Exit Collection Screen")
		ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Collection Record")
		ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

		nCollNum = 0
		lDClick = False
		lNewRec = False
		' Ids shorter than 20 characters go through FillInSpace with width 20; the padded value is
		' what the grid query uses, while BtnSave stores it trimmed.
		If cCust.ToString.Length < 20 Then cCust = SysFunc.FillInSpace(cCust.ToString, 20)
		LblCust.Text = cCust.ToString.Trim & "    " & DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCust.ToString, "COMPANY", "").ToString.Trim
		' Starts in browse mode before the grid is loaded.
		BtnSet(False)
		OpenDatabases()
		Cursor.Current = Cursors.Default
	End Sub

	Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
		' Write access to AR_MAINTENANCE is required; without it the form stays in browse mode.
		If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") Then
			BtnSet(True)
			lNewRec = True
			LoadCollLetterRec()
			C1DFirstLetterDate.Focus()
		End If
	End Sub

	Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
		lNewRec = False
		LoadCollLetterRec()
		BtnSet(False)
	End Sub

	Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
		Dim nCode As Int64

		' Cleared so the loads after the delete read from the table rather than filling new-record
		' defaults.
		lNewRec = False
		If DbGColl.Bookmark >= 0 Then
			If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") Then
				If MsgBox("Delete Collection Letter Record Selected?", vbYesNo, "Delete Collection Letter Record") = MsgBoxResult.Yes Then
					' Deletes by COLLNUM, then re-queries the grid and loads whichever row becomes
					' current, or blank editors if none remain.
					nCode = Val(DbGColl(DbGColl.Bookmark, 4).ToString)
					DBFOpen.DeleteInt64RecordFromTable("COLLET", "COLLNUM", nCode)
					OpenDatabases()
					If DbGColl.Bookmark < 0 Then
						nCollNum = 0
						LoadCollLetterRec()
					Else
						nCollNum = Val(DbGColl(DbGColl.Bookmark, 4).ToString)
						LoadCollLetterRec()
					End If
					MsgBox("Collection Letter Record Deleted!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly,
						   "Delete Collection Letter Record")
				End If
				BtnSet(False)
			End If
		End If
	End Sub

	Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
		If DbGColl.Bookmark >= 0 Then
			' nCollNum is set before the access check.
			nCollNum = Val(DbGColl(DbGColl.Bookmark, 4).ToString)
			If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") Then
				lNewRec = False
				LoadCollLetterRec()
				BtnSet(True)
				C1DFirstLetterDate.Focus()
			End If
		End If
	End Sub

	Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
		DialogResult = Windows.Forms.DialogResult.OK
	End Sub

	Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
		Dim FILE As FrmCeFile, Code As Int64

		If DbGColl.Bookmark >= 0 Then
			' Keeps the form in browse mode while the letter dialog is shown for the selected
			' record.
			BtnSet(False)
			Code = Val(DbGColl(DbGColl.Bookmark, 4).ToString)
			Cursor.Current = Cursors.WaitCursor
			FILE = New FrmCeFile(Code, 1)
			FILE.ShowDialog(Me)
			FILE.Dispose()
			Cursor.Current = Cursors.Default
		End If
	End Sub

	Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
		' Edits keep the current key; a new record replaces it below with the next id from
		' ReturnNextInt64Id.
		Dim nCode As Int64 = nCollNum

		If lNewRec Then
			nCode = SysFunc.ReturnNextInt64Id("COLLET", "COLLNUM")
			' Insert starts a new row on the handle and the key is written first; the shared field
			' writes below then fill it.
			TCOLLECTTable.Insert()
			TCOLLECTTable.PutInt64("CollNum", nCode)
			nCollNum = nCode
		Else
			' Find repositions the handle on the record being edited; a failed find or failed lock
			' aborts the save with the editors still open.
			If Not (TCOLLECTTable.Find("COLLNUM:" & nCollNum, "COLLET_COLLNUM", False, False)) Then
				MsgBox("Collection Letter Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly,
					   "Save Changes to Collection Letter Record")
				Exit Sub
			Else
				If Not (DBFOpen.LockRecord(TCOLLECTTable, "Collection Letter Record")) Then
					MsgBox("Collection Letter record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly,
						   "Save Changes to Collection Letter Record")
					Exit Sub
				End If
			End If
		End If
		' An empty first-letter date is stored as today, while empty second and third dates are
		' stored as null.
		TCOLLECTTable.PutDouble("OutStanding", C1NOutStanding.Value)
		TCOLLECTTable.PutString("Cust_Id", cCust.ToString.Trim)
		If Not (C1DFirstLetterDate.ValueIsDbNull) Then
			TCOLLECTTable.PutDateTime("FirstLetterDate", C1DFirstLetterDate.Value)
		Else
			TCOLLECTTable.PutDateTime("FirstLetterDate", Now.Date)
		End If
		If Not (C1DSecondLetterDate.ValueIsDbNull) Then
			TCOLLECTTable.PutDateTime("SecondLetterDate", C1DSecondLetterDate.Value)
		Else
			TCOLLECTTable.PutNull("SecondLetterDate")
		End If
		If Not (C1DThirdLetterDate.ValueIsDbNull) Then
			TCOLLECTTable.PutDateTime("ThirdLetterDate", C1DThirdLetterDate.Value)
		Else
			TCOLLECTTable.PutNull("ThirdLetterDate")
		End If
		TCOLLECTTable.Post()
		' Releases the row lock after posting, for both inserted and edited rows.
		TCOLLECTTable.Unlock(TCOLLECTTable.CurrentRow.RowId)
		BtnSet(False)
		lNewRec = False
		' The grid is re-queried so the saved values show, then HighlightRec moves the selection
		' to the saved key.
		OpenDatabases()
		HighlightRec(nCode)
	End Sub

	Private Sub BtnSecond_Click(sender As Object, e As EventArgs) Handles BtnSecond.Click
		Dim FILE As FrmCeFile, Code As Int64

		If DbGColl.Bookmark >= 0 Then
			BtnSet(False)
			Code = Val(DbGColl(DbGColl.Bookmark, 4).ToString)
			Cursor.Current = Cursors.WaitCursor
			FILE = New FrmCeFile(Code, 2)
			FILE.ShowDialog(Me)
			FILE.Dispose()
			Cursor.Current = Cursors.Default
		End If
	End Sub

	Private Sub BtnThird_Click(sender As Object, e As EventArgs) Handles BtnThird.Click
		Dim FILE As FrmCeFile, Code As Int64

		If DbGColl.Bookmark >= 0 Then
			BtnSet(False)
			Code = Val(DbGColl(DbGColl.Bookmark, 4).ToString)
			Cursor.Current = Cursors.WaitCursor
			FILE = New FrmCeFile(Code, 3)
			FILE.ShowDialog(Me)
			FILE.Dispose()
			Cursor.Current = Cursors.Default
		End If
	End Sub

	''' <summary>
	''' Filtering can change which row is current, so the editors are reloaded from the grid's new
	''' position.
	''' </summary>
	Private Sub DbGColl_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGColl.AfterFilter
		If DbGColl.Bookmark < 0 Then
			nCollNum = 0
			LoadCollLetterRec()
		Else
			nCollNum = Val(DbGColl(DbGColl.Bookmark, 4).ToString)
			LoadCollLetterRec()
		End If
	End Sub

	''' <summary>
	''' Sorting can move a different row under the cursor, so the editors are reloaded the same way
	''' as after filtering.
	''' </summary>
	Private Sub DbGColl_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGColl.AfterSort
		If DbGColl.Bookmark < 0 Then
			nCollNum = 0
			LoadCollLetterRec()
		Else
			nCollNum = Val(DbGColl(DbGColl.Bookmark, 4).ToString)
			LoadCollLetterRec()
		End If
	End Sub

	Private Sub DbGColl_DoubleClick(sender As Object, e As EventArgs) Handles DbGColl.DoubleClick
		' Edits only when the preceding mouse-up was over grid data.
		If lDClick Then
			BtnEdit_Click(sender, e)
		End If
		lDClick = False
	End Sub

	Private Sub DbGColl_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGColl.KeyDown
		If e.KeyCode = Keys.Enter Then
			' Enter in the grid opens the selected record for editing; the form-level Enter-as-Tab
			' handler skips the grid.
			e.Handled = True
			BtnEdit_Click(sender, e)
		End If
	End Sub

	Private Sub DbGColl_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGColl.MouseUp
		If DbGColl.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
			lDClick = True
		Else
			lDClick = False
		End If
	End Sub

	Private Sub DbGColl_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGColl.RowColChange
		Dim LastRow As Integer, xRow As Integer

		LastRow = e.LastRow
		xRow = DbGColl.Row
		If DbGColl.Bookmark < 0 Then
			nCollNum = 0
			LoadCollLetterRec()
		Else
			' Reloads only when the row changes, so moving between columns of the same row does
			' not re-read the table.
			If xRow <> LastRow Then
				nCollNum = Val(DbGColl(DbGColl.Bookmark, 4).ToString)
				LoadCollLetterRec()
			End If
		End If
	End Sub

	''' <summary>
	''' Scans the grid rows circularly, starting just after the current row, for the one whose
	''' COLLNUM equals nCode.
	''' </summary>
	Private Sub HighlightRec(ByVal nCode As Int64)
		Dim iCount As Integer, i1 As Integer, iRow As Integer

		iCount = DbGColl.Splits(0).Rows.Count
		If iCount <= 0 Then Exit Sub
		i1 = DbGColl.Row
		' With 5 rows and current row 3, the loop checks rows 4, 0, 1 and 2 and stops back at 3
		' when none matches, leaving the selection unchanged.
		iRow = (i1 + 1) Mod iCount
		While iRow <> i1
			If CLng(Val(DbGColl(iRow, 4))) = nCode Then
				Exit While
			End If
			iRow = (iRow + 1) Mod iCount
		End While
		DbGColl.Row = iRow
	End Sub
End Class
